Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace no.medarbeideren.Events
    
    ''' <summary>
    ''' Client for the planner's EventsService SOAP binding. Each operation comes in three forms: a
    ''' blocking function that returns the decoded result or throws, a pair of Async methods that
    ''' return at once and report through an XCompleted event, and a private callback that raises
    ''' that event. The binding name, the namespaces and the action URIs in the attributes must
    ''' match the service contract exactly. A request carrying a different action or namespace is
    ''' not dispatched to the intended operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="EventsServiceSoap", [Namespace]:="http://services.example/PlannerServices/09/02/")>  _
    Public Class EventsService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One completion delegate per operation, filled on first use. A field stays Nothing until
        ''' its Async method is called for the first time.
        ''' </summary>
        Private PublishOrUnpublishEventOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' These callback fields are read and written without a lock. If two threads make the first
        ''' Async call of the same operation at once, both may assign. Each assigns a delegate to
        ''' the same method on this instance, so whichever store lands last behaves the same.
        ''' </summary>
        Private GetFavouriteCalendarOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEventsFromFavoriteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEventsWithLocationsFromFavoriteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetMyFavouriteCalendarsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllMyFavouriteCalendarsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetFavouriteCalendarsForUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UnassignResourcesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AssignResourcesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateEventMobileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateEventForContactOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RemoveEventOccurenceFromContactOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateEventOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWebEventOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEventOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Backs the Async form of the Google calendar synchronisation. That form lets a UI thread
        ''' start a call that the blocking form would hold for as long as the service takes, up to
        ''' Timeout.
        ''' </summary>
        Private SyncronizeMyCalWithGoogleCalOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProductEventsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEventsForContactOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetMyEventsExOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetMyEventsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateEventMobileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateEventOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteEventOccurenceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteEventOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEventsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEventsStatOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SearchEventsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SayHelloOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetGCalSyncCalendarSettingsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Its callback builds a plain AsyncCompletedEventArgs because RemoveGCalSyncSettings
        ''' returns no value. The same is true for the fields of StoreGCalSyncSettings,
        ''' SyncronizeAllGoogleJobs and AddEventExtensionToEvent, the four operations here without a
        ''' result.
        ''' </summary>
        Private RemoveGCalSyncSettingsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private StoreGCalSyncSettingsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SyncronizeAllGoogleJobsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetResourceTemplatesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private NewResourceTemplateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RemoveResourceTemplateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEventsForLocationsWithExtensionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Backs the only Sub operation among the extension calls. Its completion carries no
        ''' result, while the other extension operations report a value.
        ''' </summary>
        Private AddEventExtensionToEventOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEventExtensionsForEventOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddEventExtensionToLocationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEventExtentionsForLocationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RemoveEventExtensionsForLocationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetExternalPublishTextOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RemoveExtensionFromEventOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetExtensionForLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetWebEventWithExternalPublishtextOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEventsFromExtensionsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateEventForContactADOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEventsByIdsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckForDoubleBookingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetEventsOverlappingCheckOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AssignResourcesWithOffsetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateResourceOffsetOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the last callback field. A new operation needs its own field, event, blocking
        ''' function, two Async overloads and callback, and all of them must use the same operation
        ''' name string.
        ''' </summary>
        Private GetResourcesWithOffsetForEventOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has assigned UseDefaultCredentials, or when the instance started
        ''' with a remote address. False only while default credentials were switched on
        ''' automatically for a local endpoint.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Builds the proxy with the endpoint from settings. It then decides whether default
        ''' Windows credentials are sent automatically, and that decision depends only on the
        ''' starting address.
        ''' </summary>
        Public Sub New()
            ' The base constructor leaves the address unset. When the next statement goes through
            ' the shadowed Url setter, its test of the current address returns False at once, so
            ' no credentials change during construction.
            MyBase.New
            ' The endpoint is read from application settings, and the local check below parses it.
            ' A malformed or relative value throws UriFormatException here, so construction fails
            ' before any call is made.
            Me.Url = My.MySettings.Default.TelsaLia_Planner_Syncronize_no_medarbeideren_ws_EventsManager
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through the shadowed property marks the choice as explicit. The next
                ' statement must therefore run after this one, to clear that mark again. In the
                ' other order the flag would stay True, and the Url setter would never withdraw
                ' these credentials.
                Me.UseDefaultCredentials = true
                ' Kept False so that a later move to a non-local address resets
                ' UseDefaultCredentials to False. For example, an instance built for localhost on
                ' port 8080 and then pointed at a remote host stops sending the Windows identity.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A remote starting address counts as a caller's choice. The Url setter then never
                ' alters credentials on this instance, even after later switches to and from
                ' localhost.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows, not Overrides. Code holding this object typed as SoapHttpClientProtocol or
        ''' WebClientProtocol sets the base Url directly and skips the credential reset.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Returns whatever the base holds, including an address set through a base-class
                ' reference that skipped the setter below.
                Return MyBase.Url
            End Get
            Set
                ' This compares the address currently held by the base with the incoming value. It
                ' must run before the assignment below: assigning first would compare the value
                ' with itself, and the reset could never fire. AndAlso short-circuits, so the
                ' value is only parsed when the current address is local and the caller never
                ' chose credentials.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' The base property is set directly so the explicit flag stays False. Going
                    ' through the shadowed property would mark this automatic change as the
                    ' caller's choice. Credentials the caller set through UseDefaultCredentials
                    ' survive any Url change.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment, even of the current value, counts as the caller's choice and turns off
        ''' the automatic reset in Url for the life of the instance. As with Url, a set made through
        ''' a base-class reference bypasses this.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Reads the base value, which reflects caller settings as well as the automatic
                ' changes made by New and the Url setter.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The base is set first. If that assignment throws, the next statement never runs
                ' and the flag keeps its previous value.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event fires once per Async call of its operation, on the context captured when the
        ''' call started.
        ''' </summary>
        Public Event PublishOrUnpublishEventCompleted As PublishOrUnpublishEventCompletedEventHandler
        
        ''' <summary>
        ''' Handlers attached after GetFavouriteCalendarAsync starts still receive that call's
        ''' completion, because the callback tests for subscribers only when the call finishes.
        ''' </summary>
        Public Event GetFavouriteCalendarCompleted As GetFavouriteCalendarCompletedEventHandler
        
        Public Event GetEventsFromFavoriteCompleted As GetEventsFromFavoriteCompletedEventHandler
        
        Public Event GetEventsWithLocationsFromFavoriteCompleted As GetEventsWithLocationsFromFavoriteCompletedEventHandler
        
        Public Event GetMyFavouriteCalendarsCompleted As GetMyFavouriteCalendarsCompletedEventHandler
        
        Public Event GetAllMyFavouriteCalendarsCompleted As GetAllMyFavouriteCalendarsCompletedEventHandler
        
        Public Event GetFavouriteCalendarsForUserCompleted As GetFavouriteCalendarsForUserCompletedEventHandler
        
        Public Event UnassignResourcesCompleted As UnassignResourcesCompletedEventHandler
        
        Public Event AssignResourcesCompleted As AssignResourcesCompletedEventHandler
        
        Public Event CreateEventMobileCompleted As CreateEventMobileCompletedEventHandler
        
        Public Event CreateEventForContactCompleted As CreateEventForContactCompletedEventHandler
        
        Public Event RemoveEventOccurenceFromContactCompleted As RemoveEventOccurenceFromContactCompletedEventHandler
        
        Public Event CreateEventCompleted As CreateEventCompletedEventHandler
        
        Public Event GetWebEventCompleted As GetWebEventCompletedEventHandler
        
        Public Event GetEventCompleted As GetEventCompletedEventHandler
        
        ''' <summary>
        ''' A handler here receives the outcome of a Google synchronisation. Cancelled is set when
        ''' CancelAsync was called with that call's userState before completion.
        ''' </summary>
        Public Event SyncronizeMyCalWithGoogleCalCompleted As SyncronizeMyCalWithGoogleCalCompletedEventHandler
        
        Public Event GetProductEventsCompleted As GetProductEventsCompletedEventHandler
        
        Public Event GetEventsForContactCompleted As GetEventsForContactCompletedEventHandler
        
        Public Event GetMyEventsExCompleted As GetMyEventsExCompletedEventHandler
        
        Public Event GetMyEventsCompleted As GetMyEventsCompletedEventHandler
        
        Public Event UpdateEventMobileCompleted As UpdateEventMobileCompletedEventHandler
        
        Public Event UpdateEventCompleted As UpdateEventCompletedEventHandler
        
        Public Event DeleteEventOccurenceCompleted As DeleteEventOccurenceCompletedEventHandler
        
        Public Event DeleteEventCompleted As DeleteEventCompletedEventHandler
        
        Public Event GetEventsCompleted As GetEventsCompletedEventHandler
        
        Public Event GetEventsStatCompleted As GetEventsStatCompletedEventHandler
        
        Public Event SearchEventsCompleted As SearchEventsCompletedEventHandler
        
        Public Event SayHelloCompleted As SayHelloCompletedEventHandler
        
        Public Event GetGCalSyncCalendarSettingsCompleted As GetGCalSyncCalendarSettingsCompletedEventHandler
        
        ''' <summary>
        ''' Declared with its own handler type but raised with a plain AsyncCompletedEventArgs.
        ''' Handlers can read Error, Cancelled and UserState, and there is no result to read.
        ''' </summary>
        Public Event RemoveGCalSyncSettingsCompleted As RemoveGCalSyncSettingsCompletedEventHandler
        
        Public Event StoreGCalSyncSettingsCompleted As StoreGCalSyncSettingsCompletedEventHandler
        
        Public Event SyncronizeAllGoogleJobsCompleted As SyncronizeAllGoogleJobsCompletedEventHandler
        
        Public Event GetResourceTemplatesCompleted As GetResourceTemplatesCompletedEventHandler
        
        Public Event NewResourceTemplateCompleted As NewResourceTemplateCompletedEventHandler
        
        Public Event RemoveResourceTemplateCompleted As RemoveResourceTemplateCompletedEventHandler
        
        Public Event GetEventsForLocationsWithExtensionCompleted As GetEventsForLocationsWithExtensionCompletedEventHandler
        
        ''' <summary>
        ''' As with the other operations that return nothing, a handler of this event learns of
        ''' failure only through Error.
        ''' </summary>
        Public Event AddEventExtensionToEventCompleted As AddEventExtensionToEventCompletedEventHandler
        
        Public Event GetEventExtensionsForEventCompleted As GetEventExtensionsForEventCompletedEventHandler
        
        Public Event AddEventExtensionToLocationCompleted As AddEventExtensionToLocationCompletedEventHandler
        
        Public Event GetEventExtentionsForLocationCompleted As GetEventExtentionsForLocationCompletedEventHandler
        
        Public Event RemoveEventExtensionsForLocationCompleted As RemoveEventExtensionsForLocationCompletedEventHandler
        
        Public Event SetExternalPublishTextCompleted As SetExternalPublishTextCompletedEventHandler
        
        Public Event RemoveExtensionFromEventCompleted As RemoveExtensionFromEventCompletedEventHandler
        
        Public Event GetExtensionForLicenseCompleted As GetExtensionForLicenseCompletedEventHandler
        
        Public Event GetWebEventWithExternalPublishtextCompleted As GetWebEventWithExternalPublishtextCompletedEventHandler
        
        Public Event GetEventsFromExtensionsCompleted As GetEventsFromExtensionsCompletedEventHandler
        
        Public Event CreateEventForContactADCompleted As CreateEventForContactADCompletedEventHandler
        
        Public Event GetEventsByIdsCompleted As GetEventsByIdsCompletedEventHandler
        
        Public Event CheckForDoubleBookingCompleted As CheckForDoubleBookingCompletedEventHandler
        
        Public Event GetEventsOverlappingCheckCompleted As GetEventsOverlappingCheckCompletedEventHandler
        
        Public Event AssignResourcesWithOffsetCompleted As AssignResourcesWithOffsetCompletedEventHandler
        
        Public Event UpdateResourceOffsetCompleted As UpdateResourceOffsetCompletedEventHandler
        
        ''' <summary>
        ''' This is the last event. Each event here is raised in exactly one place, the matching
        ''' private OnXOperationCompleted method.
        ''' </summary>
        Public Event GetResourcesWithOffsetForEventCompleted As GetResourcesWithOffsetForEventCompletedEventHandler
        
        ''' <summary>
        ''' In wrapped literal style, every parameter name becomes a case-sensitive element name in
        ''' the request body. The Invoke call matches its object array to this signature by
        ''' position. Renaming a parameter changes the message, and reordering the array sends
        ''' values in the wrong elements. This is why spellings such as Username and UserName differ
        ''' between operations and must be kept. Publish selects publishing or unpublishing, and
        ''' PublishText is sent in both directions.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/PublishOrUnpublishEvent", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PublishOrUnpublishEvent(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal Publish As Boolean, ByVal PublishText As String) As Boolean
            ' Invoke looks the operation up by this method name string, so the string must equal
            ' the VB method name carrying the attribute. The call blocks until the response
            ' arrives or Timeout elapses; that is 100 seconds unless changed. A SOAP fault
            ' surfaces as SoapException and a transport failure as WebException. results(0) holds
            ' the return value.
            Dim results() As Object = Me.Invoke("PublishOrUnpublishEvent", New Object() {Username, Password, ProductId, EventId, Publish, PublishText})
            ' A False result is the service's answer, not an error, so callers must test it as
            ' well as catching exceptions.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. CancelAsync picks calls by their userState, so use the
        ''' longer overload when a call may need cancelling.
        ''' </summary>
        Public Overloads Sub PublishOrUnpublishEventAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal Publish As Boolean, ByVal PublishText As String)
            ' Passes every argument in the same order and appends Nothing. If the long overload's
            ' parameters change, this call must change too, or neighbouring values of the same
            ' type end up in the wrong elements.
            Me.PublishOrUnpublishEventAsync(Username, Password, ProductId, EventId, Publish, PublishText, Nothing)
        End Sub
        
        ''' <summary>
        ''' A userState other than Nothing must differ from that of every call still running on this
        ''' instance, or the base class rejects the call. Failures during the request do not throw
        ''' from here; they arrive in the completed event's Error.
        ''' </summary>
        Public Overloads Sub PublishOrUnpublishEventAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal Publish As Boolean, ByVal PublishText As String, ByVal userState As Object)
            ' The completion delegate is created on the first Async call of this operation and
            ' reused afterwards. Concurrent calls share it and are told apart only by userState.
            If (Me.PublishOrUnpublishEventOperationCompleted Is Nothing) Then
                ' AddressOf binds the callback to this instance, so the completion always raises
                ' the event on the EventsService that started the call.
                Me.PublishOrUnpublishEventOperationCompleted = AddressOf Me.OnPublishOrUnpublishEventOperationCompleted
            End If
            ' The SynchronizationContext current at this point is captured. The completed event
            ' runs on it: on the UI thread when started from a Windows Forms UI thread, otherwise
            ' on a pool thread.
            Me.InvokeAsync("PublishOrUnpublishEvent", New Object() {Username, Password, ProductId, EventId, Publish, PublishText}, Me.PublishOrUnpublishEventOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class always passes an InvokeCompletedEventArgs. Its Results array has the same
        ''' shape as the blocking call's, with the return value at index 0.
        ''' </summary>
        Private Sub OnPublishOrUnpublishEventOperationCompleted(ByVal arg As Object)
            ' This reads the event's backing delegate. With no subscriber, no arguments are built
            ' and the outcome of the call is dropped without notice.
            If (Not (Me.PublishOrUnpublishEventCompletedEvent) Is Nothing) Then
                ' The userState given to the Async overload comes back as invokeArgs.UserState.
                ' That is how a handler matches this completion to the call that started it.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised for successes, faults and cancellations alike. Handlers must check Error
                ' and Cancelled before using the result.
                RaiseEvent PublishOrUnpublishEventCompleted(Me, New PublishOrUnpublishEventCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Needs no Username, Password or ProductId; the calendar is chosen by calendarId alone.
        ''' Returns a single FavouriteCalendarSerializable, unlike the array-returning favourite
        ''' calendar lists below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetFavouriteCalendar", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFavouriteCalendar(ByVal calendarId As System.Guid) As FavouriteCalendarSerializable
            ' The argument array holds only the Guid, matching the one-parameter signature.
            Dim results() As Object = Me.Invoke("GetFavouriteCalendar", New Object() {calendarId})
            ' A reference cast. If the response holds no calendar element, the deserializer leaves
            ' results(0) as Nothing and the caller receives Nothing. An unexpected type would
            ' throw InvalidCastException here, after the network call had already succeeded.
            Return CType(results(0),FavouriteCalendarSerializable)
        End Function
        
        ''' <summary>
        ''' Returns as soon as the call is started. The calendar arrives only through
        ''' GetFavouriteCalendarCompleted, so a handler must be attached before the call can
        ''' complete, or the result is dropped.
        ''' </summary>
        Public Overloads Sub GetFavouriteCalendarAsync(ByVal calendarId As System.Guid)
            Me.GetFavouriteCalendarAsync(calendarId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same shape as every other Async overload: the delegate is made once, then InvokeAsync
        ''' returns at once.
        ''' </summary>
        Public Overloads Sub GetFavouriteCalendarAsync(ByVal calendarId As System.Guid, ByVal userState As Object)
            ' True only on the first Async call of this operation on this instance. Every later
            ' call skips the assignment and reuses the stored delegate.
            If (Me.GetFavouriteCalendarOperationCompleted Is Nothing) Then
                Me.GetFavouriteCalendarOperationCompleted = AddressOf Me.OnGetFavouriteCalendarOperationCompleted
            End If
            ' This Object array must match the blocking call's array element for element, because
            ' both are mapped by position onto the same operation signature.
            Me.InvokeAsync("GetFavouriteCalendar", New Object() {calendarId}, Me.GetFavouriteCalendarOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFavouriteCalendarOperationCompleted(ByVal arg As Object)
            ' The event is read when the call finishes, not when it starts. A handler removed in
            ' the meantime misses this completion.
            If (Not (Me.GetFavouriteCalendarCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is the same one-element array the blocking call reads. The typed
                ' arguments are therefore built from the calendar at index 0 together with the
                ' outcome flags.
                RaiseEvent GetFavouriteCalendarCompleted(Me, New GetFavouriteCalendarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' "Favorite" in this action name and "Favourite" elsewhere are both part of the contract
        ''' and must not be unified. Startdate has a lower-case d, and that spelling is the element
        ''' name sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetEventsFromFavorite", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetEventsFromFavorite(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal CalendarId As System.Guid, ByVal Startdate As Date, ByVal EndDate As Date) As WebEventSerializable()
            ' Date parameters are written as xs:dateTime and keep their Kind. Local values carry
            ' the machine's offset, Utc values a Z, and Unspecified values no zone. The same
            ' wall-clock time can therefore mean different instants to the service.
            Dim results() As Object = Me.Invoke("GetEventsFromFavorite", New Object() {Username, Password, ProductId, CalendarId, Startdate, EndDate})
            ' Returns WebEventSerializable(); the element type differs from the EventSerialized()
            ' returned by GetProductEvents and GetMyEvents.
            Return CType(results(0),WebEventSerializable())
        End Function
        
        ''' <summary>
        ''' Takes the same six arguments as the blocking function, in the same order. The overload
        ''' below adds Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetEventsFromFavoriteAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal CalendarId As System.Guid, ByVal Startdate As Date, ByVal EndDate As Date)
            Me.GetEventsFromFavoriteAsync(Username, Password, ProductId, CalendarId, Startdate, EndDate, Nothing)
        End Sub
        
        ''' <summary>
        ''' Startdate and EndDate keep their Kind when boxed into the Object array. An Async request
        ''' for the same values therefore puts the same offsets on the wire as the blocking call.
        ''' </summary>
        Public Overloads Sub GetEventsFromFavoriteAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal CalendarId As System.Guid, ByVal Startdate As Date, ByVal EndDate As Date, ByVal userState As Object)
            If (Me.GetEventsFromFavoriteOperationCompleted Is Nothing) Then
                Me.GetEventsFromFavoriteOperationCompleted = AddressOf Me.OnGetEventsFromFavoriteOperationCompleted
            End If
            ' Six values in order: the credentials, ProductId, CalendarId, then the two dates.
            ' CalendarId and ProductId are both Guids, so swapping them still compiles.
            Me.InvokeAsync("GetEventsFromFavorite", New Object() {Username, Password, ProductId, CalendarId, Startdate, EndDate}, Me.GetEventsFromFavoriteOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEventsFromFavoriteOperationCompleted(ByVal arg As Object)
            ' Skipped entirely when no handler is attached. An Async call with no subscriber still
            ' does the network work and then discards the events it fetched.
            If (Not (Me.GetEventsFromFavoriteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The WebEventSerializable array, or Nothing when the response has no result
                ' element, reaches the typed event arguments inside Results.
                RaiseEvent GetEventsFromFavoriteCompleted(Me, New GetEventsFromFavoriteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameters, names and order as GetEventsFromFavorite, so a caller can switch
        ''' between them. Only the result type differs: WebEventWithLocations().
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetEventsWithLocationsFromFavorite", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetEventsWithLocationsFromFavorite(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal CalendarId As System.Guid, ByVal Startdate As Date, ByVal EndDate As Date) As WebEventWithLocations()
            ' The array order matches GetEventsFromFavorite exactly, including the Startdate and
            ' EndDate positions.
            Dim results() As Object = Me.Invoke("GetEventsWithLocationsFromFavorite", New Object() {Username, Password, ProductId, CalendarId, Startdate, EndDate})
            ' An empty result element yields a zero-length array, while a missing one yields
            ' Nothing. Callers that loop over the result need to handle both.
            Return CType(results(0),WebEventWithLocations())
        End Function
        
        Public Overloads Sub GetEventsWithLocationsFromFavoriteAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal CalendarId As System.Guid, ByVal Startdate As Date, ByVal EndDate As Date)
            ' With Nothing as userState, the completed handler cannot tell this call apart from
            ' any other call started the same way.
            Me.GetEventsWithLocationsFromFavoriteAsync(Username, Password, ProductId, CalendarId, Startdate, EndDate, Nothing)
        End Sub
        
        Public Overloads Sub GetEventsWithLocationsFromFavoriteAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal CalendarId As System.Guid, ByVal Startdate As Date, ByVal EndDate As Date, ByVal userState As Object)
            If (Me.GetEventsWithLocationsFromFavoriteOperationCompleted Is Nothing) Then
                Me.GetEventsWithLocationsFromFavoriteOperationCompleted = AddressOf Me.OnGetEventsWithLocationsFromFavoriteOperationCompleted
            End If
            ' The values go into a new Object array on each call. Reassigning the caller's
            ' variables after this returns does not change what this call sends.
            Me.InvokeAsync("GetEventsWithLocationsFromFavorite", New Object() {Username, Password, ProductId, CalendarId, Startdate, EndDate}, Me.GetEventsWithLocationsFromFavoriteOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEventsWithLocationsFromFavoriteOperationCompleted(ByVal arg As Object)
            ' Both this check and the raise below run on the context captured when
            ' GetEventsWithLocationsFromFavoriteAsync was called.
            If (Not (Me.GetEventsWithLocationsFromFavoriteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results carries the WebEventWithLocations array at index 0, the same position
                ' the blocking call reads.
                RaiseEvent GetEventsWithLocationsFromFavoriteCompleted(Me, New GetEventsWithLocationsFromFavoriteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same three values as GetAllMyFavouriteCalendars. The difference between the
        ''' two lists is decided by the service, not by this proxy.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetMyFavouriteCalendars", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMyFavouriteCalendars(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid) As FavouriteCalendarSerializable()
            ' ProductId follows the credentials here. In the resource assignment operations it
            ' comes last.
            Dim results() As Object = Me.Invoke("GetMyFavouriteCalendars", New Object() {Username, Password, ProductId})
            ' Returns an array of the same element type that GetFavouriteCalendar returns singly.
            ' One entry of this array can be handled with the same code as that single result.
            Return CType(results(0),FavouriteCalendarSerializable())
        End Function
        
        Public Overloads Sub GetMyFavouriteCalendarsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid)
            ' Appends Nothing as userState. Three values reach the service; userState never leaves
            ' this process.
            Me.GetMyFavouriteCalendarsAsync(Username, Password, ProductId, Nothing)
        End Sub
        
        Public Overloads Sub GetMyFavouriteCalendarsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal userState As Object)
            If (Me.GetMyFavouriteCalendarsOperationCompleted Is Nothing) Then
                Me.GetMyFavouriteCalendarsOperationCompleted = AddressOf Me.OnGetMyFavouriteCalendarsOperationCompleted
            End If
            ' Sends three values only. userState is kept locally to pair the completion with its
            ' call and is not part of the message.
            Me.InvokeAsync("GetMyFavouriteCalendars", New Object() {Username, Password, ProductId}, Me.GetMyFavouriteCalendarsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMyFavouriteCalendarsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetMyFavouriteCalendarsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the favourite calendar array at index 0, or Nothing when the
                ' response omitted it.
                RaiseEvent GetMyFavouriteCalendarsCompleted(Me, New GetMyFavouriteCalendarsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same signature and return type as GetMyFavouriteCalendars; only the action name differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetAllMyFavouriteCalendars", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllMyFavouriteCalendars(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid) As FavouriteCalendarSerializable()
            Dim results() As Object = Me.Invoke("GetAllMyFavouriteCalendars", New Object() {Username, Password, ProductId})
            ' Deserialized into the same type as GetMyFavouriteCalendars, so the two results can
            ' be compared or merged item by item.
            Return CType(results(0),FavouriteCalendarSerializable())
        End Function
        
        Public Overloads Sub GetAllMyFavouriteCalendarsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid)
            ' Forwards with Nothing as userState. Only the operation name string sets this apart
            ' from the GetMyFavouriteCalendars overloads.
            Me.GetAllMyFavouriteCalendarsAsync(Username, Password, ProductId, Nothing)
        End Sub
        
        Public Overloads Sub GetAllMyFavouriteCalendarsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal userState As Object)
            If (Me.GetAllMyFavouriteCalendarsOperationCompleted Is Nothing) Then
                Me.GetAllMyFavouriteCalendarsOperationCompleted = AddressOf Me.OnGetAllMyFavouriteCalendarsOperationCompleted
            End If
            ' Only the operation name string differs from GetMyFavouriteCalendarsAsync. Code
            ' copied between the two that keeps the wrong string sends the other operation.
            Me.InvokeAsync("GetAllMyFavouriteCalendars", New Object() {Username, Password, ProductId}, Me.GetAllMyFavouriteCalendarsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllMyFavouriteCalendarsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAllMyFavouriteCalendarsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetAllMyFavouriteCalendarsCompleted, not
                ' GetMyFavouriteCalendarsCompleted. The two events stay separate even though the
                ' requests have the same shape.
                RaiseEvent GetAllMyFavouriteCalendarsCompleted(Me, New GetAllMyFavouriteCalendarsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like GetMyFavouriteCalendars, with a PlannerUserId Guid appended to choose whose
        ''' favourites are read.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetFavouriteCalendarsForUser", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFavouriteCalendarsForUser(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid) As FavouriteCalendarSerializable()
            ' PlannerUserId is the fourth value. The credentials still come first, so the request
            ' names both the caller and the user whose favourites are read.
            Dim results() As Object = Me.Invoke("GetFavouriteCalendarsForUser", New Object() {Username, Password, ProductId, PlannerUserId})
            ' A zero-length array and Nothing are distinct results here, depending on whether the
            ' response carried an empty element or none at all.
            Return CType(results(0),FavouriteCalendarSerializable())
        End Function
        
        Public Overloads Sub GetFavouriteCalendarsForUserAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid)
            Me.GetFavouriteCalendarsForUserAsync(Username, Password, ProductId, PlannerUserId, Nothing)
        End Sub
        
        ''' <summary>
        ''' PlannerUserId is a Guid here, unlike GetResourceTemplates. A user id held as text must
        ''' be parsed before this call.
        ''' </summary>
        Public Overloads Sub GetFavouriteCalendarsForUserAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid, ByVal userState As Object)
            If (Me.GetFavouriteCalendarsForUserOperationCompleted Is Nothing) Then
                Me.GetFavouriteCalendarsForUserOperationCompleted = AddressOf Me.OnGetFavouriteCalendarsForUserOperationCompleted
            End If
            ' Four values, in the same order as the blocking call.
            Me.InvokeAsync("GetFavouriteCalendarsForUser", New Object() {Username, Password, ProductId, PlannerUserId}, Me.GetFavouriteCalendarsForUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFavouriteCalendarsForUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFavouriteCalendarsForUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The array of the chosen user's favourite calendars reaches handlers inside
                ' Results, at index 0.
                RaiseEvent GetFavouriteCalendarsForUserCompleted(Me, New GetFavouriteCalendarsForUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Parameter order differs from most operations here: EventId comes before the array and
        ''' ProductId is last. EventId and ProductId are both Guids, so swapping them compiles and
        ''' is only caught by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/UnassignResources", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UnassignResources(ByVal Username As String, ByVal Password As String, ByVal EventId As System.Guid, ByVal ResourceItems() As ResourceItem, ByVal ProductId As System.Guid) As Boolean
            ' ResourceItems is serialized element by element. A Nothing array is left out of the
            ' message, while an empty array sends an empty element.
            Dim results() As Object = Me.Invoke("UnassignResources", New Object() {Username, Password, EventId, ResourceItems, ProductId})
            ' The deserializer reads xs:boolean text. Both "true" and "1" from the service arrive
            ' as True, and "false" or "0" as False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UnassignResourcesAsync(ByVal Username As String, ByVal Password As String, ByVal EventId As System.Guid, ByVal ResourceItems() As ResourceItem, ByVal ProductId As System.Guid)
            ' Keeps this operation's order: EventId third, ResourceItems fourth, ProductId last.
            ' Arguments copied from calls that put ProductId third land in the wrong places.
            Me.UnassignResourcesAsync(Username, Password, EventId, ResourceItems, ProductId, Nothing)
        End Sub
        
        Public Overloads Sub UnassignResourcesAsync(ByVal Username As String, ByVal Password As String, ByVal EventId As System.Guid, ByVal ResourceItems() As ResourceItem, ByVal ProductId As System.Guid, ByVal userState As Object)
            If (Me.UnassignResourcesOperationCompleted Is Nothing) Then
                Me.UnassignResourcesOperationCompleted = AddressOf Me.OnUnassignResourcesOperationCompleted
            End If
            ' ResourceItems travels as one element holding each item in array order. The
            ' Nothing-versus-empty rule of the blocking form applies here as well.
            Me.InvokeAsync("UnassignResources", New Object() {Username, Password, EventId, ResourceItems, ProductId}, Me.UnassignResourcesOperationCompleted, userState)
        End Sub
        
        Private Sub OnUnassignResourcesOperationCompleted(ByVal arg As Object)
            If (Not (Me.UnassignResourcesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean outcome sits in Results at index 0. A cancelled or failed call has
                ' no outcome to read.
                RaiseEvent UnassignResourcesCompleted(Me, New UnassignResourcesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape and order as UnassignResources, with ProductId last; the two differ only in
        ''' the action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/AssignResources", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AssignResources(ByVal Username As String, ByVal Password As String, ByVal EventId As System.Guid, ByVal ResourceItems() As ResourceItem, ByVal ProductId As System.Guid) As Boolean
            ' The Boolean in results(0) is the service's outcome. A False result raises no
            ' exception.
            Dim results() As Object = Me.Invoke("AssignResources", New Object() {Username, Password, EventId, ResourceItems, ProductId})
            ' No retry or check happens here. The value is the service's answer for this single
            ' request.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub AssignResourcesAsync(ByVal Username As String, ByVal Password As String, ByVal EventId As System.Guid, ByVal ResourceItems() As ResourceItem, ByVal ProductId As System.Guid)
            ' Forwards in the same five-value order with Nothing appended as userState.
            Me.AssignResourcesAsync(Username, Password, EventId, ResourceItems, ProductId, Nothing)
        End Sub
        
        Public Overloads Sub AssignResourcesAsync(ByVal Username As String, ByVal Password As String, ByVal EventId As System.Guid, ByVal ResourceItems() As ResourceItem, ByVal ProductId As System.Guid, ByVal userState As Object)
            If (Me.AssignResourcesOperationCompleted Is Nothing) Then
                Me.AssignResourcesOperationCompleted = AddressOf Me.OnAssignResourcesOperationCompleted
            End If
            ' Identical to the UnassignResources array apart from the operation name string.
            Me.InvokeAsync("AssignResources", New Object() {Username, Password, EventId, ResourceItems, ProductId}, Me.AssignResourcesOperationCompleted, userState)
        End Sub
        
        Private Sub OnAssignResourcesOperationCompleted(ByVal arg As Object)
            If (Not (Me.AssignResourcesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised for this operation only. Handlers of UnassignResourcesCompleted do not
                ' see these completions.
                RaiseEvent AssignResourcesCompleted(Me, New AssignResourcesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends EventMessage as text where CreateEvent sends ProductContent as bytes. Otherwise it
        ''' uses the same parameter order as CreateEvent. ReadOnly is bracketed only because it is a
        ''' VB keyword; the element sent is still named ReadOnly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/CreateEventMobile", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateEventMobile(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventSubject As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal EventMessage As String, ByVal PrivateEvent As Boolean, ByVal [ReadOnly] As Boolean, ByVal AssignMe As Boolean) As System.Guid
            ' The twelve values are positional. PrivateEvent, ReadOnly and AssignMe are adjacent
            ' Booleans, so a swap compiles and changes the event silently.
            Dim results() As Object = Me.Invoke("CreateEventMobile", New Object() {UserName, Password, ProductId, EventSubject, StartDateTime, EndDateTime, EventLabelColorId, EventLabelColor, EventMessage, PrivateEvent, [ReadOnly], AssignMe})
            ' Returns the Guid produced by the service for this call.
            Return CType(results(0),System.Guid)
        End Function
        
        ''' <summary>
        ''' Twelve values with Nothing appended. AssignMe is last here, and CreateEventForContact
        ''' has no AssignMe at all.
        ''' </summary>
        Public Overloads Sub CreateEventMobileAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventSubject As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal EventMessage As String, ByVal PrivateEvent As Boolean, ByVal [ReadOnly] As Boolean, ByVal AssignMe As Boolean)
            Me.CreateEventMobileAsync(UserName, Password, ProductId, EventSubject, StartDateTime, EndDateTime, EventLabelColorId, EventLabelColor, EventMessage, PrivateEvent, [ReadOnly], AssignMe, Nothing)
        End Sub
        
        Public Overloads Sub CreateEventMobileAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventSubject As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal EventMessage As String, ByVal PrivateEvent As Boolean, ByVal [ReadOnly] As Boolean, ByVal AssignMe As Boolean, ByVal userState As Object)
            If (Me.CreateEventMobileOperationCompleted Is Nothing) Then
                Me.CreateEventMobileOperationCompleted = AddressOf Me.OnCreateEventMobileOperationCompleted
            End If
            ' Same twelve values as the blocking call. EventLabelColorId, a Guid, and
            ' EventLabelColor, an Integer, are both sent, one after the other.
            Me.InvokeAsync("CreateEventMobile", New Object() {UserName, Password, ProductId, EventSubject, StartDateTime, EndDateTime, EventLabelColorId, EventLabelColor, EventMessage, PrivateEvent, [ReadOnly], AssignMe}, Me.CreateEventMobileOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateEventMobileOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateEventMobileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Guid returned by the service is at index 0 of Results, the position the
                ' blocking call reads.
                RaiseEvent CreateEventMobileCompleted(Me, New CreateEventMobileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like CreateEventMobile, with ContactId inserted after ProductId and without AssignMe.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/CreateEventForContact", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateEventForContact(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal EventSubject As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal EventMessage As String, ByVal PrivateEvent As Boolean, ByVal [ReadOnly] As Boolean) As System.Guid
            ' ContactId sits in fourth place. Adding it shifts every later argument by one
            ' compared with CreateEventMobile.
            Dim results() As Object = Me.Invoke("CreateEventForContact", New Object() {UserName, Password, ProductId, ContactId, EventSubject, StartDateTime, EndDateTime, EventLabelColorId, EventLabelColor, EventMessage, PrivateEvent, [ReadOnly]})
            ' Results carries the Guid the service returned, cast straight from the deserialized
            ' value.
            Return CType(results(0),System.Guid)
        End Function
        
        Public Overloads Sub CreateEventForContactAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal EventSubject As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal EventMessage As String, ByVal PrivateEvent As Boolean, ByVal [ReadOnly] As Boolean)
            ' Forwards the twelve values unchanged with Nothing as userState.
            Me.CreateEventForContactAsync(UserName, Password, ProductId, ContactId, EventSubject, StartDateTime, EndDateTime, EventLabelColorId, EventLabelColor, EventMessage, PrivateEvent, [ReadOnly], Nothing)
        End Sub
        
        Public Overloads Sub CreateEventForContactAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal EventSubject As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal EventMessage As String, ByVal PrivateEvent As Boolean, ByVal [ReadOnly] As Boolean, ByVal userState As Object)
            If (Me.CreateEventForContactOperationCompleted Is Nothing) Then
                Me.CreateEventForContactOperationCompleted = AddressOf Me.OnCreateEventForContactOperationCompleted
            End If
            ' ReadOnly is bracketed only because it is a VB keyword. The element still goes out as
            ' ReadOnly, twelfth and last.
            Me.InvokeAsync("CreateEventForContact", New Object() {UserName, Password, ProductId, ContactId, EventSubject, StartDateTime, EndDateTime, EventLabelColorId, EventLabelColor, EventMessage, PrivateEvent, [ReadOnly]}, Me.CreateEventForContactOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateEventForContactOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateEventForContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised once per CreateEventForContactAsync call, on the context captured at its
                ' start.
                RaiseEvent CreateEventForContactCompleted(Me, New CreateEventForContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' "Occurence" and the lower-case i in Occurenceid are the contract's spellings and travel
        ''' as element names. Both ContactId and EventId are needed as well as the occurrence.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/RemoveEventOccurenceFromContact", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveEventOccurenceFromContact(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal EventId As System.Guid, ByVal Occurenceid As System.Guid) As Boolean
            ' Four Guids follow the credentials, in the order ProductId, ContactId, EventId,
            ' Occurenceid. Positional swaps among them compile.
            Dim results() As Object = Me.Invoke("RemoveEventOccurenceFromContact", New Object() {UserName, Password, ProductId, ContactId, EventId, Occurenceid})
            ' The Boolean is the service's outcome for removing this occurrence.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub RemoveEventOccurenceFromContactAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal EventId As System.Guid, ByVal Occurenceid As System.Guid)
            ' Forwards the four Guids in the same order: ProductId, ContactId, EventId,
            ' Occurenceid.
            Me.RemoveEventOccurenceFromContactAsync(UserName, Password, ProductId, ContactId, EventId, Occurenceid, Nothing)
        End Sub
        
        Public Overloads Sub RemoveEventOccurenceFromContactAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal EventId As System.Guid, ByVal Occurenceid As System.Guid, ByVal userState As Object)
            If (Me.RemoveEventOccurenceFromContactOperationCompleted Is Nothing) Then
                Me.RemoveEventOccurenceFromContactOperationCompleted = AddressOf Me.OnRemoveEventOccurenceFromContactOperationCompleted
            End If
            ' The Guid order here must match the blocking call. The service receives each Guid
            ' under the element name of its position.
            Me.InvokeAsync("RemoveEventOccurenceFromContact", New Object() {UserName, Password, ProductId, ContactId, EventId, Occurenceid}, Me.RemoveEventOccurenceFromContactOperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveEventOccurenceFromContactOperationCompleted(ByVal arg As Object)
            If (Not (Me.RemoveEventOccurenceFromContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the removal outcome at index 0.
                RaiseEvent RemoveEventOccurenceFromContactCompleted(Me, New RemoveEventOccurenceFromContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ProductContent is marked base64Binary, so the whole array is encoded as text inside the
        ''' request. The text is about four thirds of the byte count: 30,000 bytes become 40,000
        ''' characters. The request is built in memory, so large content raises both memory use and
        ''' the time counted against Timeout.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/CreateEvent", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateEvent(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventSubject As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal ProductContent() As Byte, ByVal PrivateEvent As Boolean, ByVal [ReadOnly] As Boolean, ByVal AssignMe As Boolean) As System.Guid
            ' ProductContent sits between EventLabelColor and PrivateEvent here. UpdateEvent
            ' places it after ReadOnly.
            Dim results() As Object = Me.Invoke("CreateEvent", New Object() {UserName, Password, ProductId, EventSubject, StartDateTime, EndDateTime, EventLabelColorId, EventLabelColor, ProductContent, PrivateEvent, [ReadOnly], AssignMe})
            ' Worked size: a 3,000-byte ProductContent adds 4,000 base64 characters to the request
            ' body. A Nothing array leaves the element out.
            Return CType(results(0),System.Guid)
        End Function
        
        ''' <summary>
        ''' The Async overloads must carry the same parameter order as the blocking function,
        ''' because both feed the same positional array.
        ''' </summary>
        Public Overloads Sub CreateEventAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventSubject As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal ProductContent() As Byte, ByVal PrivateEvent As Boolean, ByVal [ReadOnly] As Boolean, ByVal AssignMe As Boolean)
            ' ProductContent is passed to the long overload as the same array reference, ninth in
            ' the list.
            Me.CreateEventAsync(UserName, Password, ProductId, EventSubject, StartDateTime, EndDateTime, EventLabelColorId, EventLabelColor, ProductContent, PrivateEvent, [ReadOnly], AssignMe, Nothing)
        End Sub
        
        Public Overloads Sub CreateEventAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventSubject As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal ProductContent() As Byte, ByVal PrivateEvent As Boolean, ByVal [ReadOnly] As Boolean, ByVal AssignMe As Boolean, ByVal userState As Object)
            If (Me.CreateEventOperationCompleted Is Nothing) Then
                Me.CreateEventOperationCompleted = AddressOf Me.OnCreateEventOperationCompleted
            End If
            ' ProductContent is the ninth value, between EventLabelColor and PrivateEvent. That
            ' matches the blocking call and differs from UpdateEvent.
            Me.InvokeAsync("CreateEvent", New Object() {UserName, Password, ProductId, EventSubject, StartDateTime, EndDateTime, EventLabelColorId, EventLabelColor, ProductContent, PrivateEvent, [ReadOnly], AssignMe}, Me.CreateEventOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateEventOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateEventCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The new event's Guid reaches the typed arguments inside Results.
                RaiseEvent CreateEventCompleted(Me, New CreateEventCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no credentials: the event and occurrence Guids alone select the record. The result
        ''' is a single WebEventSerializable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetWebEvent", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWebEvent(ByVal EventId As System.Guid, ByVal OccurenceId As System.Guid) As WebEventSerializable
            Dim results() As Object = Me.Invoke("GetWebEvent", New Object() {EventId, OccurenceId})
            ' A single WebEventSerializable, or Nothing when the response carries no event
            ' element.
            Return CType(results(0),WebEventSerializable)
        End Function
        
        Public Overloads Sub GetWebEventAsync(ByVal EventId As System.Guid, ByVal OccurenceId As System.Guid)
            ' Sends two Guids and Nothing as userState. No credentials are involved.
            Me.GetWebEventAsync(EventId, OccurenceId, Nothing)
        End Sub
        
        Public Overloads Sub GetWebEventAsync(ByVal EventId As System.Guid, ByVal OccurenceId As System.Guid, ByVal userState As Object)
            If (Me.GetWebEventOperationCompleted Is Nothing) Then
                Me.GetWebEventOperationCompleted = AddressOf Me.OnGetWebEventOperationCompleted
            End If
            ' EventId comes first, then OccurenceId. Both are Guids, so a swap compiles and
            ' selects a different record, or none.
            Me.InvokeAsync("GetWebEvent", New Object() {EventId, OccurenceId}, Me.GetWebEventOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWebEventOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWebEventCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results carries the single event at index 0.
                RaiseEvent GetWebEventCompleted(Me, New GetWebEventCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a single EventSerialized for EventId. The element type matches GetProductEvents
        ''' and GetEventsByIds, not GetWebEvent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetEvent", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetEvent(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid) As EventSerialized
            ' Sends the credentials and two Guids. The result type EventSerialized is the element
            ' type GetProductEvents returns in arrays.
            Dim results() As Object = Me.Invoke("GetEvent", New Object() {Username, Password, ProductId, EventId})
            ' A reference cast. A response without the event element gives Nothing.
            Return CType(results(0),EventSerialized)
        End Function
        
        Public Overloads Sub GetEventAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid)
            Me.GetEventAsync(Username, Password, ProductId, EventId, Nothing)
        End Sub
        
        Public Overloads Sub GetEventAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal userState As Object)
            If (Me.GetEventOperationCompleted Is Nothing) Then
                Me.GetEventOperationCompleted = AddressOf Me.OnGetEventOperationCompleted
            End If
            ' Four values in the blocking call's order: credentials, ProductId, EventId.
            Me.InvokeAsync("GetEvent", New Object() {Username, Password, ProductId, EventId}, Me.GetEventOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEventOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEventCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the single EventSerialized in Results at index 0.
                RaiseEvent GetEventCompleted(Me, New GetEventCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the planner credentials and GoogleUsername and GooglePassword together in one
        ''' request. DaysBack and DaysAhead bound the window handed to the service. The blocking
        ''' form is subject to Timeout like any other call, so a long synchronisation can end in
        ''' WebException on the client while the service carries on.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/SyncronizeMyCalWithGoogleCal", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SyncronizeMyCalWithGoogleCal(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal GoogleUsername As String, ByVal GooglePassword As String, ByVal DaysBack As Integer, ByVal DaysAhead As Integer) As gSyncResult
            ' DaysBack comes before DaysAhead. Both are Integers, so swapping them compiles.
            Dim results() As Object = Me.Invoke("SyncronizeMyCalWithGoogleCal", New Object() {Username, Password, ProductId, ContactId, GoogleUsername, GooglePassword, DaysBack, DaysAhead})
            ' gSyncResult keeps its lower-case spelling because the type name is part of the
            ' proxy's contract.
            Return CType(results(0),gSyncResult)
        End Function
        
        Public Overloads Sub SyncronizeMyCalWithGoogleCalAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal GoogleUsername As String, ByVal GooglePassword As String, ByVal DaysBack As Integer, ByVal DaysAhead As Integer)
            ' Passes all eight values, Google credentials included, to the long overload with
            ' Nothing as userState.
            Me.SyncronizeMyCalWithGoogleCalAsync(Username, Password, ProductId, ContactId, GoogleUsername, GooglePassword, DaysBack, DaysAhead, Nothing)
        End Sub
        
        ''' <summary>
        ''' This Async form keeps the calling thread free during the synchronisation. Its result
        ''' arrives in SyncronizeMyCalWithGoogleCalCompleted.
        ''' </summary>
        Public Overloads Sub SyncronizeMyCalWithGoogleCalAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal GoogleUsername As String, ByVal GooglePassword As String, ByVal DaysBack As Integer, ByVal DaysAhead As Integer, ByVal userState As Object)
            ' The delegate is shared by every synchronisation started on this instance. Only
            ' userState tells overlapping synchronisations apart.
            If (Me.SyncronizeMyCalWithGoogleCalOperationCompleted Is Nothing) Then
                Me.SyncronizeMyCalWithGoogleCalOperationCompleted = AddressOf Me.OnSyncronizeMyCalWithGoogleCalOperationCompleted
            End If
            ' The Google credentials travel in the same request body as the planner credentials,
            ' in fifth and sixth place.
            Me.InvokeAsync("SyncronizeMyCalWithGoogleCal", New Object() {Username, Password, ProductId, ContactId, GoogleUsername, GooglePassword, DaysBack, DaysAhead}, Me.SyncronizeMyCalWithGoogleCalOperationCompleted, userState)
        End Sub
        
        Private Sub OnSyncronizeMyCalWithGoogleCalOperationCompleted(ByVal arg As Object)
            If (Not (Me.SyncronizeMyCalWithGoogleCalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the gSyncResult at index 0 only when Error is Nothing and the call
                ' was not cancelled.
                RaiseEvent SyncronizeMyCalWithGoogleCalCompleted(Me, New SyncronizeMyCalWithGoogleCalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' FromDate and ToDate bound the query; the Kind note above applies to both. Returns
        ''' EventSerialized().
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetProductEvents", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProductEvents(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal FromDate As Date, ByVal ToDate As Date) As EventSerialized()
            ' Worked example: on a machine at UTC+01:00, a Local FromDate of 09:00 is sent with
            ' +01:00. The same clock time with Kind Utc is sent with Z and names an instant one
            ' hour later.
            Dim results() As Object = Me.Invoke("GetProductEvents", New Object() {Username, Password, ProductId, FromDate, ToDate})
            ' Nothing and a zero-length array are different results. The first means the response
            ' had no result element, the second an empty one.
            Return CType(results(0),EventSerialized())
        End Function
        
        Public Overloads Sub GetProductEventsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal FromDate As Date, ByVal ToDate As Date)
            Me.GetProductEventsAsync(Username, Password, ProductId, FromDate, ToDate, Nothing)
        End Sub
        
        Public Overloads Sub GetProductEventsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal FromDate As Date, ByVal ToDate As Date, ByVal userState As Object)
            If (Me.GetProductEventsOperationCompleted Is Nothing) Then
                Me.GetProductEventsOperationCompleted = AddressOf Me.OnGetProductEventsOperationCompleted
            End If
            ' FromDate and ToDate keep their Kind through boxing, so the Async request carries the
            ' same offsets as the blocking form.
            Me.InvokeAsync("GetProductEvents", New Object() {Username, Password, ProductId, FromDate, ToDate}, Me.GetProductEventsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProductEventsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProductEventsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The EventSerialized array travels inside Results to
                ' GetProductEventsCompletedEventArgs.
                RaiseEvent GetProductEventsCompleted(Me, New GetProductEventsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Adds ContactId before the date range. Returns WebEventSerializable(), unlike
        ''' GetProductEvents.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetEventsForContact", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetEventsForContact(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal FromDate As Date, ByVal ToDate As Date) As WebEventSerializable()
            ' ContactId is fourth, between ProductId and the dates. Both are Guids, so swapping
            ' them compiles.
            Dim results() As Object = Me.Invoke("GetEventsForContact", New Object() {Username, Password, ProductId, ContactId, FromDate, ToDate})
            ' A reference cast of the array. A missing result element gives Nothing.
            Return CType(results(0),WebEventSerializable())
        End Function
        
        Public Overloads Sub GetEventsForContactAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal FromDate As Date, ByVal ToDate As Date)
            Me.GetEventsForContactAsync(Username, Password, ProductId, ContactId, FromDate, ToDate, Nothing)
        End Sub
        
        Public Overloads Sub GetEventsForContactAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal FromDate As Date, ByVal ToDate As Date, ByVal userState As Object)
            If (Me.GetEventsForContactOperationCompleted Is Nothing) Then
                Me.GetEventsForContactOperationCompleted = AddressOf Me.OnGetEventsForContactOperationCompleted
            End If
            ' Six values, ContactId included, in the blocking call's order.
            Me.InvokeAsync("GetEventsForContact", New Object() {Username, Password, ProductId, ContactId, FromDate, ToDate}, Me.GetEventsForContactOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEventsForContactOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEventsForContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the WebEventSerializable array at index 0 of Results.
                RaiseEvent GetEventsForContactCompleted(Me, New GetEventsForContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same inputs as GetMyEvents, but returns WebEventSerializable() instead of
        ''' EventSerialized().
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetMyEventsEx", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMyEventsEx(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal FromDate As Date, ByVal ToDate As Date) As WebEventSerializable()
            Dim results() As Object = Me.Invoke("GetMyEventsEx", New Object() {Username, Password, ProductId, FromDate, ToDate})
            ' WebEventSerializable() here, EventSerialized() from GetMyEvents. Code reading the
            ' result must use the matching element type.
            Return CType(results(0),WebEventSerializable())
        End Function
        
        Public Overloads Sub GetMyEventsExAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal FromDate As Date, ByVal ToDate As Date)
            Me.GetMyEventsExAsync(Username, Password, ProductId, FromDate, ToDate, Nothing)
        End Sub
        
        Public Overloads Sub GetMyEventsExAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal FromDate As Date, ByVal ToDate As Date, ByVal userState As Object)
            If (Me.GetMyEventsExOperationCompleted Is Nothing) Then
                Me.GetMyEventsExOperationCompleted = AddressOf Me.OnGetMyEventsExOperationCompleted
            End If
            ' Same five values as GetMyEventsAsync. The operation name string is what selects the
            ' result type.
            Me.InvokeAsync("GetMyEventsEx", New Object() {Username, Password, ProductId, FromDate, ToDate}, Me.GetMyEventsExOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMyEventsExOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetMyEventsExCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The array handed on is the WebEventSerializable form.
                RaiseEvent GetMyEventsExCompleted(Me, New GetMyEventsExCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same parameters as GetMyEventsEx. Callers switching between the two must also switch the
        ''' element type they read.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetMyEvents", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMyEvents(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal FromDate As Date, ByVal ToDate As Date) As EventSerialized()
            Dim results() As Object = Me.Invoke("GetMyEvents", New Object() {Username, Password, ProductId, FromDate, ToDate})
            ' EventSerialized() is the result type shared with GetProductEvents and
            ' GetEventsByIds.
            Return CType(results(0),EventSerialized())
        End Function
        
        Public Overloads Sub GetMyEventsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal FromDate As Date, ByVal ToDate As Date)
            Me.GetMyEventsAsync(Username, Password, ProductId, FromDate, ToDate, Nothing)
        End Sub
        
        Public Overloads Sub GetMyEventsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal FromDate As Date, ByVal ToDate As Date, ByVal userState As Object)
            If (Me.GetMyEventsOperationCompleted Is Nothing) Then
                Me.GetMyEventsOperationCompleted = AddressOf Me.OnGetMyEventsOperationCompleted
            End If
            ' Five values, ending with the two dates.
            Me.InvokeAsync("GetMyEvents", New Object() {Username, Password, ProductId, FromDate, ToDate}, Me.GetMyEventsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMyEventsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetMyEventsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results carries the EventSerialized array at index 0.
                RaiseEvent GetMyEventsCompleted(Me, New GetMyEventsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an Integer, unlike UpdateEvent's Boolean; the values are defined by the service,
        ''' so callers must not read it as a Boolean. The order differs from CreateEventMobile:
        ''' EventId and both dates precede EventSubject, and ReadOnly precedes EventMessage.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/UpdateEventMobile", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateEventMobile(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventSubject As String, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal [ReadOnly] As Boolean, ByVal EventMessage As String, ByVal PrivateEvent As Boolean) As Integer
            ' The positional order here is the one to copy when building these arguments, not
            ' CreateEventMobile's.
            Dim results() As Object = Me.Invoke("UpdateEventMobile", New Object() {UserName, Password, ProductId, EventId, StartDateTime, EndDateTime, EventSubject, EventLabelColorId, EventLabelColor, [ReadOnly], EventMessage, PrivateEvent})
            ' If Option Strict is off, an Integer converts implicitly to Boolean, so If
            ' UpdateEventMobile(...) Then treats any non-zero value as True. Compare the number
            ' explicitly.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub UpdateEventMobileAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventSubject As String, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal [ReadOnly] As Boolean, ByVal EventMessage As String, ByVal PrivateEvent As Boolean)
            ' Forwards the twelve values in this operation's order, not CreateEventMobile's.
            Me.UpdateEventMobileAsync(UserName, Password, ProductId, EventId, StartDateTime, EndDateTime, EventSubject, EventLabelColorId, EventLabelColor, [ReadOnly], EventMessage, PrivateEvent, Nothing)
        End Sub
        
        Public Overloads Sub UpdateEventMobileAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventSubject As String, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal [ReadOnly] As Boolean, ByVal EventMessage As String, ByVal PrivateEvent As Boolean, ByVal userState As Object)
            If (Me.UpdateEventMobileOperationCompleted Is Nothing) Then
                Me.UpdateEventMobileOperationCompleted = AddressOf Me.OnUpdateEventMobileOperationCompleted
            End If
            ' EventSubject is the seventh value here, after the two dates. CreateEventMobile sends
            ' it fourth.
            Me.InvokeAsync("UpdateEventMobile", New Object() {UserName, Password, ProductId, EventId, StartDateTime, EndDateTime, EventSubject, EventLabelColorId, EventLabelColor, [ReadOnly], EventMessage, PrivateEvent}, Me.UpdateEventMobileOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateEventMobileOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateEventMobileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer outcome sits at index 0 of Results.
                RaiseEvent UpdateEventMobileCompleted(Me, New UpdateEventMobileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Order differs from CreateEvent. EventSubject follows the dates, ReadOnly comes before
        ''' ProductContent, and PrivateEvent is last. The Booleans are not adjacent as they are in
        ''' CreateEvent, so arguments copied between the two calls land in the wrong places without
        ''' a compile error.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/UpdateEvent", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateEvent(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventSubject As String, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal [ReadOnly] As Boolean, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal ProductContent() As Byte, ByVal PrivateEvent As Boolean) As Boolean
            ' ProductContent is base64-encoded as in CreateEvent, so the whole byte array travels
            ' in every update.
            Dim results() As Object = Me.Invoke("UpdateEvent", New Object() {UserName, Password, ProductId, EventId, StartDateTime, EndDateTime, EventSubject, EventLabelColorId, EventLabelColor, [ReadOnly], ProductContent, PrivateEvent})
            ' Boolean here, while UpdateEventMobile returns an Integer.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UpdateEventAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventSubject As String, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal [ReadOnly] As Boolean, ByVal ProductContent() As Byte, ByVal PrivateEvent As Boolean)
            ' ProductContent is passed on as the eleventh argument, just before PrivateEvent.
            Me.UpdateEventAsync(UserName, Password, ProductId, EventId, StartDateTime, EndDateTime, EventSubject, EventLabelColorId, EventLabelColor, [ReadOnly], ProductContent, PrivateEvent, Nothing)
        End Sub
        
        Public Overloads Sub UpdateEventAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventSubject As String, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal [ReadOnly] As Boolean, ByVal ProductContent() As Byte, ByVal PrivateEvent As Boolean, ByVal userState As Object)
            If (Me.UpdateEventOperationCompleted Is Nothing) Then
                Me.UpdateEventOperationCompleted = AddressOf Me.OnUpdateEventOperationCompleted
            End If
            ' ReadOnly is tenth, ProductContent eleventh and PrivateEvent twelfth.
            Me.InvokeAsync("UpdateEvent", New Object() {UserName, Password, ProductId, EventId, StartDateTime, EndDateTime, EventSubject, EventLabelColorId, EventLabelColor, [ReadOnly], ProductContent, PrivateEvent}, Me.UpdateEventOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateEventOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateEventCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean outcome reaches handlers at index 0 of Results.
                RaiseEvent UpdateEventCompleted(Me, New UpdateEventCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes Occurenceid as well as EventId; DeleteEvent takes only EventId. The spelling is
        ''' the contract's.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/DeleteEventOccurence", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteEventOccurence(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal Occurenceid As System.Guid) As Boolean
            ' EventId comes before Occurenceid, and both are Guids, so a swap compiles.
            Dim results() As Object = Me.Invoke("DeleteEventOccurence", New Object() {UserName, Password, ProductId, EventId, Occurenceid})
            ' The Boolean is the service's answer for removing one occurrence. DeleteEvent is the
            ' separate call that takes no occurrence.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub DeleteEventOccurenceAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal Occurenceid As System.Guid)
            ' Forwards EventId before Occurenceid, matching the blocking call.
            Me.DeleteEventOccurenceAsync(UserName, Password, ProductId, EventId, Occurenceid, Nothing)
        End Sub
        
        Public Overloads Sub DeleteEventOccurenceAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal Occurenceid As System.Guid, ByVal userState As Object)
            If (Me.DeleteEventOccurenceOperationCompleted Is Nothing) Then
                Me.DeleteEventOccurenceOperationCompleted = AddressOf Me.OnDeleteEventOccurenceOperationCompleted
            End If
            ' Five values. The two trailing Guids must stay in the order EventId, Occurenceid.
            Me.InvokeAsync("DeleteEventOccurence", New Object() {UserName, Password, ProductId, EventId, Occurenceid}, Me.DeleteEventOccurenceOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteEventOccurenceOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteEventOccurenceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results carries the outcome Boolean at index 0.
                RaiseEvent DeleteEventOccurenceCompleted(Me, New DeleteEventOccurenceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the event Guid after ProductId. It returns the service's Boolean outcome and
        ''' raises no exception on False.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/DeleteEvent", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteEvent(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid) As Boolean
            Dim results() As Object = Me.Invoke("DeleteEvent", New Object() {UserName, Password, ProductId, EventId})
            ' xs:boolean "true" or "1" becomes True here. The call throws only on a fault or
            ' transport failure.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub DeleteEventAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid)
            Me.DeleteEventAsync(UserName, Password, ProductId, EventId, Nothing)
        End Sub
        
        Public Overloads Sub DeleteEventAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal userState As Object)
            If (Me.DeleteEventOperationCompleted Is Nothing) Then
                Me.DeleteEventOperationCompleted = AddressOf Me.OnDeleteEventOperationCompleted
            End If
            ' Four values, the same as the blocking call.
            Me.InvokeAsync("DeleteEvent", New Object() {UserName, Password, ProductId, EventId}, Me.DeleteEventOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteEventOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteEventCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised for DeleteEvent only. DeleteEventOccurenceCompleted is a separate event.
                RaiseEvent DeleteEventCompleted(Me, New DeleteEventCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' labels, resources and dates are filter arrays. A Nothing array is left out of the
        ''' request while an empty array is sent as an empty element, so the service can tell the
        ''' two apart. simpleSet is passed through as given.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetEvents", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetEvents(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid, ByVal labels() As System.Guid, ByVal resources() As GetEventsResourceItem, ByVal dates() As DateSpan, ByVal simpleSet As Boolean) As SimpleGetEventsEvent()
            ' Returns SimpleGetEventsEvent(). SearchEvents returns GetEventsEvent() for similar
            ' filters.
            Dim results() As Object = Me.Invoke("GetEvents", New Object() {UserName, Password, ProductId, PlannerUserId, labels, resources, dates, simpleSet})
            ' SimpleGetEventsEvent() is shared with GetEventsFromExtensions and
            ' GetEventsOverlappingCheck, so one reader can handle all three results.
            Return CType(results(0),SimpleGetEventsEvent())
        End Function
        
        Public Overloads Sub GetEventsAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid, ByVal labels() As System.Guid, ByVal resources() As GetEventsResourceItem, ByVal dates() As DateSpan, ByVal simpleSet As Boolean)
            ' Forwards all eight values, with the three filter arrays as the same references, and
            ' Nothing as userState.
            Me.GetEventsAsync(UserName, Password, ProductId, PlannerUserId, labels, resources, dates, simpleSet, Nothing)
        End Sub
        
        Public Overloads Sub GetEventsAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid, ByVal labels() As System.Guid, ByVal resources() As GetEventsResourceItem, ByVal dates() As DateSpan, ByVal simpleSet As Boolean, ByVal userState As Object)
            If (Me.GetEventsOperationCompleted Is Nothing) Then
                Me.GetEventsOperationCompleted = AddressOf Me.OnGetEventsOperationCompleted
            End If
            ' Eight values. labels, resources and dates are fifth to seventh, after PlannerUserId,
            ' and simpleSet is eighth.
            Me.InvokeAsync("GetEvents", New Object() {UserName, Password, ProductId, PlannerUserId, labels, resources, dates, simpleSet}, Me.GetEventsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEventsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEventsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The SimpleGetEventsEvent array reaches handlers at index 0 of Results.
                RaiseEvent GetEventsCompleted(Me, New GetEventsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same filters as GetEvents without simpleSet. Returns EventsStat().
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetEventsStat", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetEventsStat(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid, ByVal labels() As System.Guid, ByVal resources() As GetEventsResourceItem, ByVal dates() As DateSpan) As EventsStat()
            ' Seven values, the first seven of GetEvents in the same order. simpleSet is simply
            ' absent.
            Dim results() As Object = Me.Invoke("GetEventsStat", New Object() {UserName, Password, ProductId, PlannerUserId, labels, resources, dates})
            ' A missing result gives Nothing rather than an empty EventsStat array.
            Return CType(results(0),EventsStat())
        End Function
        
        Public Overloads Sub GetEventsStatAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid, ByVal labels() As System.Guid, ByVal resources() As GetEventsResourceItem, ByVal dates() As DateSpan)
            Me.GetEventsStatAsync(UserName, Password, ProductId, PlannerUserId, labels, resources, dates, Nothing)
        End Sub
        
        Public Overloads Sub GetEventsStatAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid, ByVal labels() As System.Guid, ByVal resources() As GetEventsResourceItem, ByVal dates() As DateSpan, ByVal userState As Object)
            If (Me.GetEventsStatOperationCompleted Is Nothing) Then
                Me.GetEventsStatOperationCompleted = AddressOf Me.OnGetEventsStatOperationCompleted
            End If
            ' Same seven values, in the same order, as the blocking call.
            Me.InvokeAsync("GetEventsStat", New Object() {UserName, Password, ProductId, PlannerUserId, labels, resources, dates}, Me.GetEventsStatOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEventsStatOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEventsStatCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the EventsStat array at index 0.
                RaiseEvent GetEventsStatCompleted(Me, New GetEventsStatCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ProductId, PlannerUserId and labels are Strings here, where GetEvents uses Guids.
        ''' Callers must format Guids themselves, in the text form the service accepts. isprivate
        ''' and ispublished are plain Booleans, so every search filters on both.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/SearchEvents", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchEvents(ByVal UserName As String, ByVal Password As String, ByVal ProductId As String, ByVal PlannerUserId As String, ByVal labels() As String, ByVal resources() As GetEventsResourceItem, ByVal dates() As DateSpan, ByVal subject As String, ByVal eventmessage As String, ByVal isprivate As Boolean, ByVal ispublished As Boolean) As GetEventsEvent()
            ' Eleven positional values. subject and eventmessage are adjacent Strings, and
            ' isprivate and ispublished adjacent Booleans, so swaps within each pair compile.
            Dim results() As Object = Me.Invoke("SearchEvents", New Object() {UserName, Password, ProductId, PlannerUserId, labels, resources, dates, subject, eventmessage, isprivate, ispublished})
            ' GetEventsEvent() here, SimpleGetEventsEvent() from GetEvents. The two cannot be read
            ' with the same element type.
            Return CType(results(0),GetEventsEvent())
        End Function
        
        Public Overloads Sub SearchEventsAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As String, ByVal PlannerUserId As String, ByVal labels() As String, ByVal resources() As GetEventsResourceItem, ByVal dates() As DateSpan, ByVal subject As String, ByVal eventmessage As String, ByVal isprivate As Boolean, ByVal ispublished As Boolean)
            ' Forwards the eleven values with Nothing as userState.
            Me.SearchEventsAsync(UserName, Password, ProductId, PlannerUserId, labels, resources, dates, subject, eventmessage, isprivate, ispublished, Nothing)
        End Sub
        
        Public Overloads Sub SearchEventsAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As String, ByVal PlannerUserId As String, ByVal labels() As String, ByVal resources() As GetEventsResourceItem, ByVal dates() As DateSpan, ByVal subject As String, ByVal eventmessage As String, ByVal isprivate As Boolean, ByVal ispublished As Boolean, ByVal userState As Object)
            If (Me.SearchEventsOperationCompleted Is Nothing) Then
                Me.SearchEventsOperationCompleted = AddressOf Me.OnSearchEventsOperationCompleted
            End If
            ' Guid.ToString() with no format gives the hyphenated 8-4-4-4-12 form, one possible
            ' text for ProductId, PlannerUserId and labels. Which forms are accepted is up to the
            ' service.
            Me.InvokeAsync("SearchEvents", New Object() {UserName, Password, ProductId, PlannerUserId, labels, resources, dates, subject, eventmessage, isprivate, ispublished}, Me.SearchEventsOperationCompleted, userState)
        End Sub
        
        Private Sub OnSearchEventsOperationCompleted(ByVal arg As Object)
            If (Not (Me.SearchEventsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The GetEventsEvent array reaches handlers at index 0 of Results.
                RaiseEvent SearchEventsCompleted(Me, New SearchEventsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only a name and no credentials, so it can be called without a planner account.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/SayHello", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SayHello(ByVal name As String) As String
            ' Returns the String in results(0) unchanged.
            Dim results() As Object = Me.Invoke("SayHello", New Object() {name})
            ' Takes one String and no credentials. That makes it a simple way to check that Url
            ' reaches a service answering this contract.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SayHelloAsync(ByVal name As String)
            ' Forwards name with Nothing as userState.
            Me.SayHelloAsync(name, Nothing)
        End Sub
        
        Public Overloads Sub SayHelloAsync(ByVal name As String, ByVal userState As Object)
            If (Me.SayHelloOperationCompleted Is Nothing) Then
                Me.SayHelloOperationCompleted = AddressOf Me.OnSayHelloOperationCompleted
            End If
            ' Sends the single name element.
            Me.InvokeAsync("SayHello", New Object() {name}, Me.SayHelloOperationCompleted, userState)
        End Sub
        
        Private Sub OnSayHelloOperationCompleted(ByVal arg As Object)
            If (Not (Me.SayHelloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The reply string sits at index 0 of Results.
                RaiseEvent SayHelloCompleted(Me, New SayHelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Selected by EntityId alone, with no credentials. Returns one GCalSyncSettings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetGCalSyncCalendarSettings", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGCalSyncCalendarSettings(ByVal EntityId As System.Guid) As GCalSyncSettings
            ' Sends only EntityId. The Url and the service alone decide which settings come back.
            Dim results() As Object = Me.Invoke("GetGCalSyncCalendarSettings", New Object() {EntityId})
            ' A reference cast, so Nothing comes back when the response has no settings element.
            Return CType(results(0),GCalSyncSettings)
        End Function
        
        Public Overloads Sub GetGCalSyncCalendarSettingsAsync(ByVal EntityId As System.Guid)
            Me.GetGCalSyncCalendarSettingsAsync(EntityId, Nothing)
        End Sub
        
        Public Overloads Sub GetGCalSyncCalendarSettingsAsync(ByVal EntityId As System.Guid, ByVal userState As Object)
            If (Me.GetGCalSyncCalendarSettingsOperationCompleted Is Nothing) Then
                Me.GetGCalSyncCalendarSettingsOperationCompleted = AddressOf Me.OnGetGCalSyncCalendarSettingsOperationCompleted
            End If
            ' One Guid is sent. userState stays local.
            Me.InvokeAsync("GetGCalSyncCalendarSettings", New Object() {EntityId}, Me.GetGCalSyncCalendarSettingsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetGCalSyncCalendarSettingsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetGCalSyncCalendarSettingsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The GCalSyncSettings object reaches handlers at index 0 of Results.
                RaiseEvent GetGCalSyncCalendarSettingsCompleted(Me, New GetGCalSyncCalendarSettingsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A Sub: the response carries no value, and success means Invoke returned without
        ''' throwing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/RemoveGCalSyncSettings", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RemoveGCalSyncSettings(ByVal EntityId As System.Guid)
            ' The returned array is ignored because the operation has no result.
            Me.Invoke("RemoveGCalSyncSettings", New Object() {EntityId})
        End Sub
        
        ''' <summary>
        ''' Forwards EntityId with Nothing as userState.
        ''' </summary>
        Public Overloads Sub RemoveGCalSyncSettingsAsync(ByVal EntityId As System.Guid)
            Me.RemoveGCalSyncSettingsAsync(EntityId, Nothing)
        End Sub
        
        Public Overloads Sub RemoveGCalSyncSettingsAsync(ByVal EntityId As System.Guid, ByVal userState As Object)
            If (Me.RemoveGCalSyncSettingsOperationCompleted Is Nothing) Then
                Me.RemoveGCalSyncSettingsOperationCompleted = AddressOf Me.OnRemoveGCalSyncSettingsOperationCompleted
            End If
            ' Sends the single EntityId. The completion carries no value.
            Me.InvokeAsync("RemoveGCalSyncSettings", New Object() {EntityId}, Me.RemoveGCalSyncSettingsOperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveGCalSyncSettingsOperationCompleted(ByVal arg As Object)
            If (Not (Me.RemoveGCalSyncSettingsCompletedEvent) Is Nothing) Then
                ' invokeArgs.Results is not used for this operation. Only the outcome flags and
                ' UserState are passed on.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Operations without a result raise the plain AsyncCompletedEventArgs, so handlers
                ' get only Error, Cancelled and UserState.
                RaiseEvent RemoveGCalSyncSettingsCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses SSOUsername and SSOPassword as element names instead of Username and Password, and
        ''' the names must stay as written. calType is serialized by enum member name, so renaming a
        ''' CalendarType member changes the text sent. DaysBack, DaysAhead and AutoSync are stored
        ''' together with the Google credentials.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/StoreGCalSyncSettings", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub StoreGCalSyncSettings(ByVal SSOUsername As String, ByVal SSOPassword As String, ByVal ProductId As System.Guid, ByVal EntityId As System.Guid, ByVal calType As CalendarType, ByVal GoogleUser As String, ByVal GooglePwd As String, ByVal DaysBack As Integer, ByVal DaysAhead As Integer, ByVal AutoSync As Boolean)
            ' Ten positional values. GoogleUser and GooglePwd are adjacent Strings, and DaysBack
            ' and DaysAhead adjacent Integers.
            Me.Invoke("StoreGCalSyncSettings", New Object() {SSOUsername, SSOPassword, ProductId, EntityId, calType, GoogleUser, GooglePwd, DaysBack, DaysAhead, AutoSync})
        End Sub
        
        Public Overloads Sub StoreGCalSyncSettingsAsync(ByVal SSOUsername As String, ByVal SSOPassword As String, ByVal ProductId As System.Guid, ByVal EntityId As System.Guid, ByVal calType As CalendarType, ByVal GoogleUser As String, ByVal GooglePwd As String, ByVal DaysBack As Integer, ByVal DaysAhead As Integer, ByVal AutoSync As Boolean)
            ' Forwards all ten values, the Google credentials and window included, with Nothing as
            ' userState.
            Me.StoreGCalSyncSettingsAsync(SSOUsername, SSOPassword, ProductId, EntityId, calType, GoogleUser, GooglePwd, DaysBack, DaysAhead, AutoSync, Nothing)
        End Sub
        
        Public Overloads Sub StoreGCalSyncSettingsAsync(ByVal SSOUsername As String, ByVal SSOPassword As String, ByVal ProductId As System.Guid, ByVal EntityId As System.Guid, ByVal calType As CalendarType, ByVal GoogleUser As String, ByVal GooglePwd As String, ByVal DaysBack As Integer, ByVal DaysAhead As Integer, ByVal AutoSync As Boolean, ByVal userState As Object)
            If (Me.StoreGCalSyncSettingsOperationCompleted Is Nothing) Then
                Me.StoreGCalSyncSettingsOperationCompleted = AddressOf Me.OnStoreGCalSyncSettingsOperationCompleted
            End If
            ' Ten values, with SSOUsername and SSOPassword first under those element names.
            Me.InvokeAsync("StoreGCalSyncSettings", New Object() {SSOUsername, SSOPassword, ProductId, EntityId, calType, GoogleUser, GooglePwd, DaysBack, DaysAhead, AutoSync}, Me.StoreGCalSyncSettingsOperationCompleted, userState)
        End Sub
        
        Private Sub OnStoreGCalSyncSettingsOperationCompleted(ByVal arg As Object)
            If (Not (Me.StoreGCalSyncSettingsCompletedEvent) Is Nothing) Then
                ' Nothing reads Results here. The event gets only Error, Cancelled and UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No result, so the event carries only the base completion arguments.
                RaiseEvent StoreGCalSyncSettingsCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only a token, no user credentials. The blocking form waits for the whole run and
        ''' is bounded by Timeout.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/SyncronizeAllGoogleJobs", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SyncronizeAllGoogleJobs(ByVal token As String)
            ' Invoke's return value is discarded. A fault still throws here, so returning normally
            ' means the service replied without a SOAP fault.
            Me.Invoke("SyncronizeAllGoogleJobs", New Object() {token})
        End Sub
        
        Public Overloads Sub SyncronizeAllGoogleJobsAsync(ByVal token As String)
            ' Forwards the token with Nothing as userState.
            Me.SyncronizeAllGoogleJobsAsync(token, Nothing)
        End Sub
        
        Public Overloads Sub SyncronizeAllGoogleJobsAsync(ByVal token As String, ByVal userState As Object)
            If (Me.SyncronizeAllGoogleJobsOperationCompleted Is Nothing) Then
                Me.SyncronizeAllGoogleJobsOperationCompleted = AddressOf Me.OnSyncronizeAllGoogleJobsOperationCompleted
            End If
            ' Sends only the token. The completed event carries no result.
            Me.InvokeAsync("SyncronizeAllGoogleJobs", New Object() {token}, Me.SyncronizeAllGoogleJobsOperationCompleted, userState)
        End Sub
        
        Private Sub OnSyncronizeAllGoogleJobsOperationCompleted(ByVal arg As Object)
            If (Not (Me.SyncronizeAllGoogleJobsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Completion for a Sub operation: check Error to learn whether the run was
                ' accepted.
                RaiseEvent SyncronizeAllGoogleJobsCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' PlannerUserId is a String here, unlike the Guid taken by GetFavouriteCalendarsForUser
        ''' and GetEvents.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetResourceTemplates", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetResourceTemplates(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As String) As ResourceTemplate()
            Dim results() As Object = Me.Invoke("GetResourceTemplates", New Object() {UserName, Password, ProductId, PlannerUserId})
            ' A zero-length array and Nothing are different results here, as with the other list
            ' operations.
            Return CType(results(0),ResourceTemplate())
        End Function
        
        Public Overloads Sub GetResourceTemplatesAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As String)
            ' Forwards PlannerUserId as text, unchanged.
            Me.GetResourceTemplatesAsync(UserName, Password, ProductId, PlannerUserId, Nothing)
        End Sub
        
        Public Overloads Sub GetResourceTemplatesAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As String, ByVal userState As Object)
            If (Me.GetResourceTemplatesOperationCompleted Is Nothing) Then
                Me.GetResourceTemplatesOperationCompleted = AddressOf Me.OnGetResourceTemplatesOperationCompleted
            End If
            ' PlannerUserId is sent as text exactly as given. The proxy does no Guid formatting.
            Me.InvokeAsync("GetResourceTemplates", New Object() {UserName, Password, ProductId, PlannerUserId}, Me.GetResourceTemplatesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetResourceTemplatesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetResourceTemplatesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The ResourceTemplate array reaches handlers at index 0 of Results.
                RaiseEvent GetResourceTemplatesCompleted(Me, New GetResourceTemplatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter resourceTemplate shares its name with its type. The lower-case name is the
        ''' element sent. Returns the Guid given by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/NewResourceTemplate", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NewResourceTemplate(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal resourceTemplate As ResourceTemplate) As System.Guid
            ' The template object is serialized whole as a nested element.
            Dim results() As Object = Me.Invoke("NewResourceTemplate", New Object() {Username, Password, ProductId, resourceTemplate})
            ' The Guid the service assigned is returned. RemoveResourceTemplate takes the same
            ' identity as a String.
            Return CType(results(0),System.Guid)
        End Function
        
        Public Overloads Sub NewResourceTemplateAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal resourceTemplate As ResourceTemplate)
            ' Passes the template object by reference to the long overload, with Nothing as
            ' userState.
            Me.NewResourceTemplateAsync(Username, Password, ProductId, resourceTemplate, Nothing)
        End Sub
        
        Public Overloads Sub NewResourceTemplateAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal resourceTemplate As ResourceTemplate, ByVal userState As Object)
            If (Me.NewResourceTemplateOperationCompleted Is Nothing) Then
                Me.NewResourceTemplateOperationCompleted = AddressOf Me.OnNewResourceTemplateOperationCompleted
            End If
            ' Four values. The template is serialized as a nested element when the request is
            ' written.
            Me.InvokeAsync("NewResourceTemplate", New Object() {Username, Password, ProductId, resourceTemplate}, Me.NewResourceTemplateOperationCompleted, userState)
        End Sub
        
        Private Sub OnNewResourceTemplateOperationCompleted(ByVal arg As Object)
            If (Not (Me.NewResourceTemplateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the new Guid at index 0 of Results.
                RaiseEvent NewResourceTemplateCompleted(Me, New NewResourceTemplateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' TemplateId is a String, while NewResourceTemplate returns a Guid. Callers convert
        ''' between the two forms.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/RemoveResourceTemplate", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveResourceTemplate(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal TemplateId As String) As Boolean
            ' TemplateId goes out as text. A Guid from NewResourceTemplate needs ToString, whose
            ' default form is the hyphenated 8-4-4-4-12 layout.
            Dim results() As Object = Me.Invoke("RemoveResourceTemplate", New Object() {Username, Password, ProductId, TemplateId})
            ' False is the service's answer, not an error.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub RemoveResourceTemplateAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal TemplateId As String)
            Me.RemoveResourceTemplateAsync(Username, Password, ProductId, TemplateId, Nothing)
        End Sub
        
        Public Overloads Sub RemoveResourceTemplateAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal TemplateId As String, ByVal userState As Object)
            If (Me.RemoveResourceTemplateOperationCompleted Is Nothing) Then
                Me.RemoveResourceTemplateOperationCompleted = AddressOf Me.OnRemoveResourceTemplateOperationCompleted
            End If
            ' Four values. TemplateId is sent as the string given.
            Me.InvokeAsync("RemoveResourceTemplate", New Object() {Username, Password, ProductId, TemplateId}, Me.RemoveResourceTemplateOperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveResourceTemplateOperationCompleted(ByVal arg As Object)
            If (Not (Me.RemoveResourceTemplateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results carries the removal outcome at index 0.
                RaiseEvent RemoveResourceTemplateCompleted(Me, New RemoveResourceTemplateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' LocationIds is an array and ExtensionId a single Guid. StartDateTime and EndDateTime
        ''' follow the Kind rule described at GetEventsFromFavorite.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetEventsForLocationsWithExtension", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetEventsForLocationsWithExtension(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal LocationIds() As System.Guid, ByVal ExtensionId As System.Guid, ByVal StartDateTime As Date, ByVal EndDateTime As Date) As EventSerialized()
            ' LocationIds is the only array here. A Nothing array is left out, an empty one sends
            ' an empty element, and ExtensionId follows it.
            Dim results() As Object = Me.Invoke("GetEventsForLocationsWithExtension", New Object() {Username, Password, ProductId, LocationIds, ExtensionId, StartDateTime, EndDateTime})
            ' Returns EventSerialized(), the same element type as GetProductEvents.
            Return CType(results(0),EventSerialized())
        End Function
        
        Public Overloads Sub GetEventsForLocationsWithExtensionAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal LocationIds() As System.Guid, ByVal ExtensionId As System.Guid, ByVal StartDateTime As Date, ByVal EndDateTime As Date)
            Me.GetEventsForLocationsWithExtensionAsync(Username, Password, ProductId, LocationIds, ExtensionId, StartDateTime, EndDateTime, Nothing)
        End Sub
        
        Public Overloads Sub GetEventsForLocationsWithExtensionAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal LocationIds() As System.Guid, ByVal ExtensionId As System.Guid, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal userState As Object)
            If (Me.GetEventsForLocationsWithExtensionOperationCompleted Is Nothing) Then
                Me.GetEventsForLocationsWithExtensionOperationCompleted = AddressOf Me.OnGetEventsForLocationsWithExtensionOperationCompleted
            End If
            ' Seven values. The two dates are sixth and seventh and keep their Kind.
            Me.InvokeAsync("GetEventsForLocationsWithExtension", New Object() {Username, Password, ProductId, LocationIds, ExtensionId, StartDateTime, EndDateTime}, Me.GetEventsForLocationsWithExtensionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEventsForLocationsWithExtensionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEventsForLocationsWithExtensionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The EventSerialized array sits at index 0 of Results.
                RaiseEvent GetEventsForLocationsWithExtensionCompleted(Me, New GetEventsForLocationsWithExtensionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A Sub: nothing comes back, so success is only the absence of an exception or of Error in
        ''' the completed event.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/AddEventExtensionToEvent", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AddEventExtensionToEvent(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal ExtensionId As System.Guid)
            ' Discards Invoke's return value. A fault throws, and a normal return means the
            ' service replied without one.
            Me.Invoke("AddEventExtensionToEvent", New Object() {Username, Password, ProductId, EventId, ExtensionId})
        End Sub
        
        Public Overloads Sub AddEventExtensionToEventAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal ExtensionId As System.Guid)
            ' Forwards the three Guids in the order ProductId, EventId, ExtensionId.
            Me.AddEventExtensionToEventAsync(Username, Password, ProductId, EventId, ExtensionId, Nothing)
        End Sub
        
        Public Overloads Sub AddEventExtensionToEventAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal ExtensionId As System.Guid, ByVal userState As Object)
            If (Me.AddEventExtensionToEventOperationCompleted Is Nothing) Then
                Me.AddEventExtensionToEventOperationCompleted = AddressOf Me.OnAddEventExtensionToEventOperationCompleted
            End If
            ' EventId comes before ExtensionId, as in RemoveExtensionFromEvent.
            Me.InvokeAsync("AddEventExtensionToEvent", New Object() {Username, Password, ProductId, EventId, ExtensionId}, Me.AddEventExtensionToEventOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddEventExtensionToEventOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddEventExtensionToEventCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs, because there is no result to carry.
                RaiseEvent AddEventExtensionToEventCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns EventExtension() for one event. GetEventExtentionsForLocation returns the same
        ''' type for a location.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetEventExtensionsForEvent", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetEventExtensionsForEvent(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid) As EventExtension()
            ' EventExtension() for a single event. An empty element gives a zero-length array, a
            ' missing one Nothing.
            Dim results() As Object = Me.Invoke("GetEventExtensionsForEvent", New Object() {Username, Password, ProductId, EventId})
            ' Same element type as GetEventExtentionsForLocation and GetExtensionForLicense.
            Return CType(results(0),EventExtension())
        End Function
        
        Public Overloads Sub GetEventExtensionsForEventAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid)
            Me.GetEventExtensionsForEventAsync(Username, Password, ProductId, EventId, Nothing)
        End Sub
        
        Public Overloads Sub GetEventExtensionsForEventAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal userState As Object)
            If (Me.GetEventExtensionsForEventOperationCompleted Is Nothing) Then
                Me.GetEventExtensionsForEventOperationCompleted = AddressOf Me.OnGetEventExtensionsForEventOperationCompleted
            End If
            ' Four values, ending with EventId.
            Me.InvokeAsync("GetEventExtensionsForEvent", New Object() {Username, Password, ProductId, EventId}, Me.GetEventExtensionsForEventOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEventExtensionsForEventOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEventExtensionsForEventCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The EventExtension array reaches handlers at index 0 of Results.
                RaiseEvent GetEventExtensionsForEventCompleted(Me, New GetEventExtensionsForEventCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ExtensionId comes before LocationId here, but RemoveEventExtensionsForLocation takes
        ''' LocationId first. Both are Guids, so copying arguments between the two calls swaps them
        ''' without a compile error.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/AddEventExtensionToLocation", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddEventExtensionToLocation(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ExtensionId As System.Guid, ByVal LocationId As System.Guid) As Boolean
            ' Argument order follows the signature: ExtensionId, then LocationId.
            Dim results() As Object = Me.Invoke("AddEventExtensionToLocation", New Object() {Username, Password, ProductId, ExtensionId, LocationId})
            ' The Boolean is the service's answer for attaching this extension to the location.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub AddEventExtensionToLocationAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ExtensionId As System.Guid, ByVal LocationId As System.Guid)
            ' Forwards ExtensionId before LocationId, the order of this operation only.
            Me.AddEventExtensionToLocationAsync(Username, Password, ProductId, ExtensionId, LocationId, Nothing)
        End Sub
        
        Public Overloads Sub AddEventExtensionToLocationAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ExtensionId As System.Guid, ByVal LocationId As System.Guid, ByVal userState As Object)
            If (Me.AddEventExtensionToLocationOperationCompleted Is Nothing) Then
                Me.AddEventExtensionToLocationOperationCompleted = AddressOf Me.OnAddEventExtensionToLocationOperationCompleted
            End If
            ' ExtensionId fourth, LocationId fifth. Copying this array into the removal call
            ' reverses the meaning of the two Guids.
            Me.InvokeAsync("AddEventExtensionToLocation", New Object() {Username, Password, ProductId, ExtensionId, LocationId}, Me.AddEventExtensionToLocationOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddEventExtensionToLocationOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddEventExtensionToLocationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean outcome sits at index 0 of Results.
                RaiseEvent AddEventExtensionToLocationCompleted(Me, New AddEventExtensionToLocationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' "Extentions" is the contract's spelling in the action and method name, and must be kept
        ''' for Invoke to find the operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetEventExtentionsForLocation", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetEventExtentionsForLocation(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal LocationId As System.Guid) As EventExtension()
            ' The operation name string keeps the contract's "Extentions" spelling so that Invoke
            ' finds the method.
            Dim results() As Object = Me.Invoke("GetEventExtentionsForLocation", New Object() {Username, Password, ProductId, LocationId})
            ' Returns EventExtension(), or Nothing when the response omits the result.
            Return CType(results(0),EventExtension())
        End Function
        
        Public Overloads Sub GetEventExtentionsForLocationAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal LocationId As System.Guid)
            Me.GetEventExtentionsForLocationAsync(Username, Password, ProductId, LocationId, Nothing)
        End Sub
        
        Public Overloads Sub GetEventExtentionsForLocationAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal LocationId As System.Guid, ByVal userState As Object)
            If (Me.GetEventExtentionsForLocationOperationCompleted Is Nothing) Then
                Me.GetEventExtentionsForLocationOperationCompleted = AddressOf Me.OnGetEventExtentionsForLocationOperationCompleted
            End If
            ' The operation string keeps the same spelling as the blocking call.
            Me.InvokeAsync("GetEventExtentionsForLocation", New Object() {Username, Password, ProductId, LocationId}, Me.GetEventExtentionsForLocationOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEventExtentionsForLocationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEventExtentionsForLocationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The EventExtension array for the location sits at index 0 of Results.
                RaiseEvent GetEventExtentionsForLocationCompleted(Me, New GetEventExtentionsForLocationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' LocationId comes before ExtensionId, the reverse of AddEventExtensionToLocation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/RemoveEventExtensionsForLocation", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveEventExtensionsForLocation(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal LocationId As System.Guid, ByVal ExtensionId As System.Guid) As Boolean
            ' LocationId is fourth and ExtensionId fifth. For a given pair, the arguments are
            ' reversed compared with AddEventExtensionToLocation.
            Dim results() As Object = Me.Invoke("RemoveEventExtensionsForLocation", New Object() {Username, Password, ProductId, LocationId, ExtensionId})
            ' False from the service comes back as a plain value.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub RemoveEventExtensionsForLocationAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal LocationId As System.Guid, ByVal ExtensionId As System.Guid)
            Me.RemoveEventExtensionsForLocationAsync(Username, Password, ProductId, LocationId, ExtensionId, Nothing)
        End Sub
        
        Public Overloads Sub RemoveEventExtensionsForLocationAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal LocationId As System.Guid, ByVal ExtensionId As System.Guid, ByVal userState As Object)
            If (Me.RemoveEventExtensionsForLocationOperationCompleted Is Nothing) Then
                Me.RemoveEventExtensionsForLocationOperationCompleted = AddressOf Me.OnRemoveEventExtensionsForLocationOperationCompleted
            End If
            ' Keeps LocationId before ExtensionId, matching the blocking call.
            Me.InvokeAsync("RemoveEventExtensionsForLocation", New Object() {Username, Password, ProductId, LocationId, ExtensionId}, Me.RemoveEventExtensionsForLocationOperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveEventExtensionsForLocationOperationCompleted(ByVal arg As Object)
            If (Not (Me.RemoveEventExtensionsForLocationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results carries the Boolean outcome at index 0.
                RaiseEvent RemoveEventExtensionsForLocationCompleted(Me, New RemoveEventExtensionsForLocationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sets the text only; it does not publish. PublishOrUnpublishEvent carries its own
        ''' PublishText.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/SetExternalPublishText", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetExternalPublishText(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal ExternalPublishText As String) As Boolean
            ' ExternalPublishText is sent as given. A Nothing string leaves the element out of the
            ' request.
            Dim results() As Object = Me.Invoke("SetExternalPublishText", New Object() {Username, Password, ProductId, EventId, ExternalPublishText})
            ' The Boolean is the service's answer for storing the text.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SetExternalPublishTextAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal ExternalPublishText As String)
            Me.SetExternalPublishTextAsync(Username, Password, ProductId, EventId, ExternalPublishText, Nothing)
        End Sub
        
        Public Overloads Sub SetExternalPublishTextAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal ExternalPublishText As String, ByVal userState As Object)
            If (Me.SetExternalPublishTextOperationCompleted Is Nothing) Then
                Me.SetExternalPublishTextOperationCompleted = AddressOf Me.OnSetExternalPublishTextOperationCompleted
            End If
            ' Five values, ending with the text.
            Me.InvokeAsync("SetExternalPublishText", New Object() {Username, Password, ProductId, EventId, ExternalPublishText}, Me.SetExternalPublishTextOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetExternalPublishTextOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetExternalPublishTextCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The outcome Boolean reaches handlers at index 0 of Results.
                RaiseEvent SetExternalPublishTextCompleted(Me, New SetExternalPublishTextCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' EventId before ExtensionId, the same order as AddEventExtensionToEvent. Unlike that Sub,
        ''' this returns a Boolean outcome.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/RemoveExtensionFromEvent", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveExtensionFromEvent(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal ExtensionId As System.Guid) As Boolean
            ' EventId fourth, ExtensionId fifth, the same order used to attach the extension.
            Dim results() As Object = Me.Invoke("RemoveExtensionFromEvent", New Object() {Username, Password, ProductId, EventId, ExtensionId})
            ' Returns the service's Boolean, where the matching add operation returns nothing.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub RemoveExtensionFromEventAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal ExtensionId As System.Guid)
            Me.RemoveExtensionFromEventAsync(Username, Password, ProductId, EventId, ExtensionId, Nothing)
        End Sub
        
        Public Overloads Sub RemoveExtensionFromEventAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal ExtensionId As System.Guid, ByVal userState As Object)
            If (Me.RemoveExtensionFromEventOperationCompleted Is Nothing) Then
                Me.RemoveExtensionFromEventOperationCompleted = AddressOf Me.OnRemoveExtensionFromEventOperationCompleted
            End If
            ' Same five values as the blocking call.
            Me.InvokeAsync("RemoveExtensionFromEvent", New Object() {Username, Password, ProductId, EventId, ExtensionId}, Me.RemoveExtensionFromEventOperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveExtensionFromEventOperationCompleted(ByVal arg As Object)
            If (Not (Me.RemoveExtensionFromEventCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean outcome sits at index 0 of Results.
                RaiseEvent RemoveExtensionFromEventCompleted(Me, New RemoveExtensionFromEventCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Singular in name but returns EventExtension(). LanguageId is an Integer whose values are
        ''' defined by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetExtensionForLicense", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetExtensionForLicense(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal LanguageId As Integer) As EventExtension()
            ' LanguageId is sent as an Integer. The proxy checks no range.
            Dim results() As Object = Me.Invoke("GetExtensionForLicense", New Object() {Username, Password, ProductId, LanguageId})
            ' A zero-length array and Nothing are distinct results.
            Return CType(results(0),EventExtension())
        End Function
        
        Public Overloads Sub GetExtensionForLicenseAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal LanguageId As Integer)
            Me.GetExtensionForLicenseAsync(Username, Password, ProductId, LanguageId, Nothing)
        End Sub
        
        Public Overloads Sub GetExtensionForLicenseAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal LanguageId As Integer, ByVal userState As Object)
            If (Me.GetExtensionForLicenseOperationCompleted Is Nothing) Then
                Me.GetExtensionForLicenseOperationCompleted = AddressOf Me.OnGetExtensionForLicenseOperationCompleted
            End If
            ' Four values, with LanguageId last.
            Me.InvokeAsync("GetExtensionForLicense", New Object() {Username, Password, ProductId, LanguageId}, Me.GetExtensionForLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetExtensionForLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetExtensionForLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The EventExtension array reaches handlers at index 0 of Results.
                RaiseEvent GetExtensionForLicenseCompleted(Me, New GetExtensionForLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' No credentials, like GetWebEvent. "Publishtext" with a lower-case t is the contract's
        ''' spelling. Returns WebEventExPublishtextSerializable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetWebEventWithExternalPublishtext", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWebEventWithExternalPublishtext(ByVal EventId As System.Guid, ByVal OccurenceId As System.Guid) As WebEventExPublishtextSerializable
            ' Two Guids and no credentials, the same inputs as GetWebEvent.
            Dim results() As Object = Me.Invoke("GetWebEventWithExternalPublishtext", New Object() {EventId, OccurenceId})
            ' A single WebEventExPublishtextSerializable, or Nothing when the response has no
            ' element.
            Return CType(results(0),WebEventExPublishtextSerializable)
        End Function
        
        Public Overloads Sub GetWebEventWithExternalPublishtextAsync(ByVal EventId As System.Guid, ByVal OccurenceId As System.Guid)
            Me.GetWebEventWithExternalPublishtextAsync(EventId, OccurenceId, Nothing)
        End Sub
        
        Public Overloads Sub GetWebEventWithExternalPublishtextAsync(ByVal EventId As System.Guid, ByVal OccurenceId As System.Guid, ByVal userState As Object)
            If (Me.GetWebEventWithExternalPublishtextOperationCompleted Is Nothing) Then
                Me.GetWebEventWithExternalPublishtextOperationCompleted = AddressOf Me.OnGetWebEventWithExternalPublishtextOperationCompleted
            End If
            ' EventId first, OccurenceId second. A swap compiles.
            Me.InvokeAsync("GetWebEventWithExternalPublishtext", New Object() {EventId, OccurenceId}, Me.GetWebEventWithExternalPublishtextOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetWebEventWithExternalPublishtextOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetWebEventWithExternalPublishtextCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the single result at index 0 of Results.
                RaiseEvent GetWebEventWithExternalPublishtextCompleted(Me, New GetWebEventWithExternalPublishtextCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The GetEventsResourceItem array is named organizations here, not resources, and
        ''' simpleset is all lower case. These are the element names sent, so they must not be
        ''' aligned with GetEvents. extensionids is appended last.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetEventsFromExtensions", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetEventsFromExtensions(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid, ByVal labels() As System.Guid, ByVal organizations() As GetEventsResourceItem, ByVal dates() As DateSpan, ByVal simpleset As Boolean, ByVal extensionids() As System.Guid) As SimpleGetEventsEvent()
            ' Nine positional values. labels and extensionids are both Guid arrays, so a swap
            ' compiles.
            Dim results() As Object = Me.Invoke("GetEventsFromExtensions", New Object() {UserName, Password, ProductId, PlannerUserId, labels, organizations, dates, simpleset, extensionids})
            ' Returns SimpleGetEventsEvent(), the same type as GetEvents.
            Return CType(results(0),SimpleGetEventsEvent())
        End Function
        
        Public Overloads Sub GetEventsFromExtensionsAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid, ByVal labels() As System.Guid, ByVal organizations() As GetEventsResourceItem, ByVal dates() As DateSpan, ByVal simpleset As Boolean, ByVal extensionids() As System.Guid)
            ' Forwards the nine values, extensionids last, with Nothing as userState.
            Me.GetEventsFromExtensionsAsync(UserName, Password, ProductId, PlannerUserId, labels, organizations, dates, simpleset, extensionids, Nothing)
        End Sub
        
        Public Overloads Sub GetEventsFromExtensionsAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid, ByVal labels() As System.Guid, ByVal organizations() As GetEventsResourceItem, ByVal dates() As DateSpan, ByVal simpleset As Boolean, ByVal extensionids() As System.Guid, ByVal userState As Object)
            If (Me.GetEventsFromExtensionsOperationCompleted Is Nothing) Then
                Me.GetEventsFromExtensionsOperationCompleted = AddressOf Me.OnGetEventsFromExtensionsOperationCompleted
            End If
            ' organizations is sixth and simpleset eighth, the positions resources and simpleSet
            ' take in GetEvents, but the element names differ.
            Me.InvokeAsync("GetEventsFromExtensions", New Object() {UserName, Password, ProductId, PlannerUserId, labels, organizations, dates, simpleset, extensionids}, Me.GetEventsFromExtensionsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEventsFromExtensionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEventsFromExtensionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The SimpleGetEventsEvent array sits at index 0 of Results.
                RaiseEvent GetEventsFromExtensionsCompleted(Me, New GetEventsFromExtensionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same order as CreateEventForContact, with AllDay appended last.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/CreateEventForContactAD", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateEventForContactAD(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal EventSubject As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal EventMessage As String, ByVal PrivateEvent As Boolean, ByVal [ReadOnly] As Boolean, ByVal AllDay As Boolean) As System.Guid
            ' AllDay is the thirteenth value. PrivateEvent, ReadOnly and AllDay are adjacent
            ' Booleans, so a swap compiles.
            Dim results() As Object = Me.Invoke("CreateEventForContactAD", New Object() {UserName, Password, ProductId, ContactId, EventSubject, StartDateTime, EndDateTime, EventLabelColorId, EventLabelColor, EventMessage, PrivateEvent, [ReadOnly], AllDay})
            ' The Guid the service returned for the created event.
            Return CType(results(0),System.Guid)
        End Function
        
        Public Overloads Sub CreateEventForContactADAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal EventSubject As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal EventMessage As String, ByVal PrivateEvent As Boolean, ByVal [ReadOnly] As Boolean, ByVal AllDay As Boolean)
            ' Forwards the thirteen values with Nothing as the fourteenth argument.
            Me.CreateEventForContactADAsync(UserName, Password, ProductId, ContactId, EventSubject, StartDateTime, EndDateTime, EventLabelColorId, EventLabelColor, EventMessage, PrivateEvent, [ReadOnly], AllDay, Nothing)
        End Sub
        
        Public Overloads Sub CreateEventForContactADAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal ContactId As System.Guid, ByVal EventSubject As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventLabelColorId As System.Guid, ByVal EventLabelColor As Integer, ByVal EventMessage As String, ByVal PrivateEvent As Boolean, ByVal [ReadOnly] As Boolean, ByVal AllDay As Boolean, ByVal userState As Object)
            If (Me.CreateEventForContactADOperationCompleted Is Nothing) Then
                Me.CreateEventForContactADOperationCompleted = AddressOf Me.OnCreateEventForContactADOperationCompleted
            End If
            ' Thirteen values. AllDay is last, after ReadOnly.
            Me.InvokeAsync("CreateEventForContactAD", New Object() {UserName, Password, ProductId, ContactId, EventSubject, StartDateTime, EndDateTime, EventLabelColorId, EventLabelColor, EventMessage, PrivateEvent, [ReadOnly], AllDay}, Me.CreateEventForContactADOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateEventForContactADOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateEventForContactADCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Guid reaches handlers at index 0 of Results.
                RaiseEvent CreateEventForContactADCompleted(Me, New CreateEventForContactADCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' EventIds is a Guid array. A Nothing array is left out of the request, while an empty one
        ''' is sent as an empty element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetEventsByIds", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetEventsByIds(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventIds() As System.Guid) As EventSerialized()
            ' EventIds is the fourth value and the only array.
            Dim results() As Object = Me.Invoke("GetEventsByIds", New Object() {Username, Password, ProductId, EventIds})
            ' The response array need not line up one to one with EventIds. Match items by their
            ' content, not by position.
            Return CType(results(0),EventSerialized())
        End Function
        
        Public Overloads Sub GetEventsByIdsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventIds() As System.Guid)
            Me.GetEventsByIdsAsync(Username, Password, ProductId, EventIds, Nothing)
        End Sub
        
        Public Overloads Sub GetEventsByIdsAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventIds() As System.Guid, ByVal userState As Object)
            If (Me.GetEventsByIdsOperationCompleted Is Nothing) Then
                Me.GetEventsByIdsOperationCompleted = AddressOf Me.OnGetEventsByIdsOperationCompleted
            End If
            ' Same four values as the blocking call.
            Me.InvokeAsync("GetEventsByIds", New Object() {Username, Password, ProductId, EventIds}, Me.GetEventsByIdsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEventsByIdsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEventsByIdsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The EventSerialized array reaches handlers at index 0 of Results.
                RaiseEvent GetEventsByIdsCompleted(Me, New GetEventsByIdsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' EventDates and Resources describe the booking to test. Returns ConflictDate(). The
        ''' element names are capitalised here, unlike the dates and resources of GetEvents.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/CheckForDoubleBooking", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckForDoubleBooking(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid, ByVal EventDates() As DateSpan, ByVal Resources() As GetEventsResourceItem) As ConflictDate()
            ' The two arrays follow PlannerUserId in the order dates, then resources.
            Dim results() As Object = Me.Invoke("CheckForDoubleBooking", New Object() {Username, Password, ProductId, PlannerUserId, EventDates, Resources})
            ' ConflictDate() is the result. An empty element gives a zero-length array, and a
            ' missing one gives Nothing.
            Return CType(results(0),ConflictDate())
        End Function
        
        Public Overloads Sub CheckForDoubleBookingAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid, ByVal EventDates() As DateSpan, ByVal Resources() As GetEventsResourceItem)
            ' Forwards EventDates before Resources with Nothing as userState.
            Me.CheckForDoubleBookingAsync(Username, Password, ProductId, PlannerUserId, EventDates, Resources, Nothing)
        End Sub
        
        Public Overloads Sub CheckForDoubleBookingAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid, ByVal EventDates() As DateSpan, ByVal Resources() As GetEventsResourceItem, ByVal userState As Object)
            If (Me.CheckForDoubleBookingOperationCompleted Is Nothing) Then
                Me.CheckForDoubleBookingOperationCompleted = AddressOf Me.OnCheckForDoubleBookingOperationCompleted
            End If
            ' Six values. The date array precedes the resource array.
            Me.InvokeAsync("CheckForDoubleBooking", New Object() {Username, Password, ProductId, PlannerUserId, EventDates, Resources}, Me.CheckForDoubleBookingOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckForDoubleBookingOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckForDoubleBookingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The ConflictDate array sits at index 0 of Results.
                RaiseEvent CheckForDoubleBookingCompleted(Me, New CheckForDoubleBookingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Signature identical to GetEvents in names, order and types. Only the action and the
        ''' service-side query differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetEventsOverlappingCheck", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetEventsOverlappingCheck(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid, ByVal labels() As System.Guid, ByVal resources() As GetEventsResourceItem, ByVal dates() As DateSpan, ByVal simpleSet As Boolean) As SimpleGetEventsEvent()
            ' The argument array matches GetEvents element for element. Only the operation name
            ' differs.
            Dim results() As Object = Me.Invoke("GetEventsOverlappingCheck", New Object() {UserName, Password, ProductId, PlannerUserId, labels, resources, dates, simpleSet})
            ' Same result type as GetEvents.
            Return CType(results(0),SimpleGetEventsEvent())
        End Function
        
        Public Overloads Sub GetEventsOverlappingCheckAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid, ByVal labels() As System.Guid, ByVal resources() As GetEventsResourceItem, ByVal dates() As DateSpan, ByVal simpleSet As Boolean)
            Me.GetEventsOverlappingCheckAsync(UserName, Password, ProductId, PlannerUserId, labels, resources, dates, simpleSet, Nothing)
        End Sub
        
        Public Overloads Sub GetEventsOverlappingCheckAsync(ByVal UserName As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal PlannerUserId As System.Guid, ByVal labels() As System.Guid, ByVal resources() As GetEventsResourceItem, ByVal dates() As DateSpan, ByVal simpleSet As Boolean, ByVal userState As Object)
            If (Me.GetEventsOverlappingCheckOperationCompleted Is Nothing) Then
                Me.GetEventsOverlappingCheckOperationCompleted = AddressOf Me.OnGetEventsOverlappingCheckOperationCompleted
            End If
            ' Eight values in the GetEvents order.
            Me.InvokeAsync("GetEventsOverlappingCheck", New Object() {UserName, Password, ProductId, PlannerUserId, labels, resources, dates, simpleSet}, Me.GetEventsOverlappingCheckOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetEventsOverlappingCheckOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEventsOverlappingCheckCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The SimpleGetEventsEvent array reaches handlers at index 0 of Results.
                RaiseEvent GetEventsOverlappingCheckCompleted(Me, New GetEventsOverlappingCheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes OffsetResourceItem() instead of ResourceItem(). ProductId is last, as in
        ''' AssignResources.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/AssignResourcesWithOffset", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AssignResourcesWithOffset(ByVal Username As String, ByVal Password As String, ByVal EventId As System.Guid, ByVal ResourceItems() As OffsetResourceItem, ByVal ProductId As System.Guid) As Boolean
            ' ResourceItems holds OffsetResourceItem here, not ResourceItem. EventId is third and
            ' ProductId last.
            Dim results() As Object = Me.Invoke("AssignResourcesWithOffset", New Object() {Username, Password, EventId, ResourceItems, ProductId})
            ' The service's Boolean, returned unchanged.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub AssignResourcesWithOffsetAsync(ByVal Username As String, ByVal Password As String, ByVal EventId As System.Guid, ByVal ResourceItems() As OffsetResourceItem, ByVal ProductId As System.Guid)
            Me.AssignResourcesWithOffsetAsync(Username, Password, EventId, ResourceItems, ProductId, Nothing)
        End Sub
        
        Public Overloads Sub AssignResourcesWithOffsetAsync(ByVal Username As String, ByVal Password As String, ByVal EventId As System.Guid, ByVal ResourceItems() As OffsetResourceItem, ByVal ProductId As System.Guid, ByVal userState As Object)
            If (Me.AssignResourcesWithOffsetOperationCompleted Is Nothing) Then
                Me.AssignResourcesWithOffsetOperationCompleted = AddressOf Me.OnAssignResourcesWithOffsetOperationCompleted
            End If
            ' Same five values, with ProductId last.
            Me.InvokeAsync("AssignResourcesWithOffset", New Object() {Username, Password, EventId, ResourceItems, ProductId}, Me.AssignResourcesWithOffsetOperationCompleted, userState)
        End Sub
        
        Private Sub OnAssignResourcesWithOffsetOperationCompleted(ByVal arg As Object)
            If (Not (Me.AssignResourcesWithOffsetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean outcome sits at index 0 of Results.
                RaiseEvent AssignResourcesWithOffsetCompleted(Me, New AssignResourcesWithOffsetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as AssignResourcesWithOffset. Only the action name differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/UpdateResourceOffset", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateResourceOffset(ByVal Username As String, ByVal Password As String, ByVal EventId As System.Guid, ByVal ResourceItems() As OffsetResourceItem, ByVal ProductId As System.Guid) As Boolean
            ' Same array shape as AssignResourcesWithOffset, with ProductId last.
            Dim results() As Object = Me.Invoke("UpdateResourceOffset", New Object() {Username, Password, EventId, ResourceItems, ProductId})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub UpdateResourceOffsetAsync(ByVal Username As String, ByVal Password As String, ByVal EventId As System.Guid, ByVal ResourceItems() As OffsetResourceItem, ByVal ProductId As System.Guid)
            Me.UpdateResourceOffsetAsync(Username, Password, EventId, ResourceItems, ProductId, Nothing)
        End Sub
        
        Public Overloads Sub UpdateResourceOffsetAsync(ByVal Username As String, ByVal Password As String, ByVal EventId As System.Guid, ByVal ResourceItems() As OffsetResourceItem, ByVal ProductId As System.Guid, ByVal userState As Object)
            If (Me.UpdateResourceOffsetOperationCompleted Is Nothing) Then
                Me.UpdateResourceOffsetOperationCompleted = AddressOf Me.OnUpdateResourceOffsetOperationCompleted
            End If
            ' Only the operation name string differs from AssignResourcesWithOffsetAsync.
            Me.InvokeAsync("UpdateResourceOffset", New Object() {Username, Password, EventId, ResourceItems, ProductId}, Me.UpdateResourceOffsetOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateResourceOffsetOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateResourceOffsetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The outcome Boolean reaches handlers at index 0 of Results.
                RaiseEvent UpdateResourceOffsetCompleted(Me, New UpdateResourceOffsetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ProductId is third here, ahead of EventId. The two offset assignment operations put it
        ''' last.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://services.example/PlannerServices/09/02/GetResourcesWithOffsetForEvent", RequestNamespace:="http://services.example/PlannerServices/09/02/", ResponseNamespace:="http://services.example/PlannerServices/09/02/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetResourcesWithOffsetForEvent(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid) As OffsetResourceItem()
            ' ProductId third, EventId fourth. The offset assignment calls put EventId third and
            ' ProductId last.
            Dim results() As Object = Me.Invoke("GetResourcesWithOffsetForEvent", New Object() {Username, Password, ProductId, EventId})
            ' Returns the same OffsetResourceItem type the offset assignment calls take. A missing
            ' result gives Nothing.
            Return CType(results(0),OffsetResourceItem())
        End Function
        
        Public Overloads Sub GetResourcesWithOffsetForEventAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid)
            Me.GetResourcesWithOffsetForEventAsync(Username, Password, ProductId, EventId, Nothing)
        End Sub
        
        Public Overloads Sub GetResourcesWithOffsetForEventAsync(ByVal Username As String, ByVal Password As String, ByVal ProductId As System.Guid, ByVal EventId As System.Guid, ByVal userState As Object)
            If (Me.GetResourcesWithOffsetForEventOperationCompleted Is Nothing) Then
                Me.GetResourcesWithOffsetForEventOperationCompleted = AddressOf Me.OnGetResourcesWithOffsetForEventOperationCompleted
            End If
            ' Four values, with EventId last.
            Me.InvokeAsync("GetResourcesWithOffsetForEvent", New Object() {Username, Password, ProductId, EventId}, Me.GetResourcesWithOffsetForEventOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetResourcesWithOffsetForEventOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetResourcesWithOffsetForEventCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The OffsetResourceItem array sits at index 0 of Results.
                RaiseEvent GetResourcesWithOffsetForEventCompleted(Me, New GetResourcesWithOffsetForEventCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending Async call whose userState equals the argument. Its completed event
        ''' still fires, with Cancelled set. Blocking calls are not affected.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base unchanged, so that callers can reach cancellation through
            ' EventsService. Running calls on this instance share one set keyed by userState, so a
            ' value cancels whichever operation started with it, whatever that operation is.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Private helper used only by New and the Url setter. It treats an address as local only
        ''' when its host is named localhost and its port is 1024 or above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing address counts as not local and is not parsed.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Reached for Nothing and for the String.Empty instance. Both mean no address, so
                ' no credentials are switched on for them.
                Return false
            End If
            ' System.Uri requires an absolute address. A relative or malformed one throws
            ' UriFormatException, which reaches whoever called the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Port holds the explicit port or the scheme default: 80 for http, 443 for https. A
            ' local address written without a port is therefore treated as remote.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
