Imports System
Imports System.ComponentModel

Namespace no.medarbeideren.Events
    
    ''' <summary>
    ''' Each delegate here is the handler type for one ...Completed event of the event-based async
    ''' pattern: the service proxy raises that event when the matching ...Async call ends, passes
    ''' itself as sender and puts the outcome in e, so a handler must check that outcome before it
    ''' reads any result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub PublishOrUnpublishEventCompletedEventHandler(ByVal sender As Object, ByVal e As PublishOrUnpublishEventCompletedEventArgs)
    
    ''' <summary>
    ''' The event is posted through the SynchronizationContext captured when the ...Async call
    ''' started. A handler wired up from a WinForms form therefore runs on that form's UI thread and
    ''' may touch controls directly. A call started from a thread without a context completes on a
    ''' thread-pool thread.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetFavouriteCalendarCompletedEventHandler(ByVal sender As Object, ByVal e As GetFavouriteCalendarCompletedEventArgs)
    
    ''' <summary>
    ''' VB checks a Handles or AddHandler target against this signature. Relaxed delegate conversion
    ''' accepts a method whose parameters are wider, such as EventArgs for e, but not one that takes
    ''' a narrower or unrelated type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetEventsFromFavoriteCompletedEventHandler(ByVal sender As Object, ByVal e As GetEventsFromFavoriteCompletedEventArgs)
    
    ''' <summary>
    ''' Several handlers attached to one event run in the order they were attached, on the same
    ''' thread, and an exception thrown by one stops the handlers after it from running.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetEventsWithLocationsFromFavoriteCompletedEventHandler(ByVal sender As Object, ByVal e As GetEventsWithLocationsFromFavoriteCompletedEventArgs)
    
    ''' <summary>
    ''' These three calendar-list operations each have their own handler type, so a handler attached
    ''' to one of their events is not called when another of the three completes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetMyFavouriteCalendarsCompletedEventHandler(ByVal sender As Object, ByVal e As GetMyFavouriteCalendarsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetAllMyFavouriteCalendarsCompletedEventHandler(ByVal sender As Object, ByVal e As GetAllMyFavouriteCalendarsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetFavouriteCalendarsForUserCompletedEventHandler(ByVal sender As Object, ByVal e As GetFavouriteCalendarsForUserCompletedEventArgs)
    
    ''' <summary>
    ''' Completions of independent calls, such as unassigning and then assigning resources, can
    ''' arrive in either order. Work that needs one to finish first has to start the second call
    ''' from the first one's handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UnassignResourcesCompletedEventHandler(ByVal sender As Object, ByVal e As UnassignResourcesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AssignResourcesCompletedEventHandler(ByVal sender As Object, ByVal e As AssignResourcesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CreateEventMobileCompletedEventHandler(ByVal sender As Object, ByVal e As CreateEventMobileCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CreateEventForContactCompletedEventHandler(ByVal sender As Object, ByVal e As CreateEventForContactCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RemoveEventOccurenceFromContactCompletedEventHandler(ByVal sender As Object, ByVal e As RemoveEventOccurenceFromContactCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CreateEventCompletedEventHandler(ByVal sender As Object, ByVal e As CreateEventCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetWebEventCompletedEventHandler(ByVal sender As Object, ByVal e As GetWebEventCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetEventCompletedEventHandler(ByVal sender As Object, ByVal e As GetEventCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SyncronizeMyCalWithGoogleCalCompletedEventHandler(ByVal sender As Object, ByVal e As SyncronizeMyCalWithGoogleCalCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetProductEventsCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductEventsCompletedEventArgs)
    
    ''' <summary>
    ''' Using Handles requires the proxy field to be declared WithEvents. Otherwise the handler must
    ''' be attached with AddHandler before the Async call is made, or the completion goes unheard.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetEventsForContactCompletedEventHandler(ByVal sender As Object, ByVal e As GetEventsForContactCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetMyEventsExCompletedEventHandler(ByVal sender As Object, ByVal e As GetMyEventsExCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetMyEventsCompletedEventHandler(ByVal sender As Object, ByVal e As GetMyEventsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UpdateEventMobileCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateEventMobileCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UpdateEventCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateEventCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub DeleteEventOccurenceCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteEventOccurenceCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub DeleteEventCompletedEventHandler(ByVal sender As Object, ByVal e As DeleteEventCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetEventsCompletedEventHandler(ByVal sender As Object, ByVal e As GetEventsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetEventsStatCompletedEventHandler(ByVal sender As Object, ByVal e As GetEventsStatCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SearchEventsCompletedEventHandler(ByVal sender As Object, ByVal e As SearchEventsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SayHelloCompletedEventHandler(ByVal sender As Object, ByVal e As SayHelloCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetGCalSyncCalendarSettingsCompletedEventHandler(ByVal sender As Object, ByVal e As GetGCalSyncCalendarSettingsCompletedEventArgs)
    
    ''' <summary>
    ''' This handler, the two below and AddEventExtensionToEvent's take the plain
    ''' AsyncCompletedEventArgs, which has no Result. A handler learns only whether the call failed
    ''' (Error), was cancelled (Cancelled) and which call it was (UserState).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RemoveGCalSyncSettingsCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' A failure is not thrown to whoever started the call. It shows up only as a non-Nothing
    ''' e.Error: a SoapException for a fault the service returned, or a WebException for a transport
    ''' failure or timeout.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub StoreGCalSyncSettingsCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' UserState is the object given when the call was started. It is the only thing that tells
    ''' apart two overlapping runs whose completions reach this same handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SyncronizeAllGoogleJobsCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetResourceTemplatesCompletedEventHandler(ByVal sender As Object, ByVal e As GetResourceTemplatesCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub NewResourceTemplateCompletedEventHandler(ByVal sender As Object, ByVal e As NewResourceTemplateCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RemoveResourceTemplateCompletedEventHandler(ByVal sender As Object, ByVal e As RemoveResourceTemplateCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetEventsForLocationsWithExtensionCompletedEventHandler(ByVal sender As Object, ByVal e As GetEventsForLocationsWithExtensionCompletedEventArgs)
    
    ''' <summary>
    ''' Because this delegate shares its argument type with the three above, one method taking
    ''' AsyncCompletedEventArgs can be attached to all four events, and UserState then shows which
    ''' call finished.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddEventExtensionToEventCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetEventExtensionsForEventCompletedEventHandler(ByVal sender As Object, ByVal e As GetEventExtensionsForEventCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AddEventExtensionToLocationCompletedEventHandler(ByVal sender As Object, ByVal e As AddEventExtensionToLocationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetEventExtentionsForLocationCompletedEventHandler(ByVal sender As Object, ByVal e As GetEventExtentionsForLocationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RemoveEventExtensionsForLocationCompletedEventHandler(ByVal sender As Object, ByVal e As RemoveEventExtensionsForLocationCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SetExternalPublishTextCompletedEventHandler(ByVal sender As Object, ByVal e As SetExternalPublishTextCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RemoveExtensionFromEventCompletedEventHandler(ByVal sender As Object, ByVal e As RemoveExtensionFromEventCompletedEventArgs)
    
    ''' <summary>
    ''' Cancelled is set only when the pending call was aborted through the proxy's CancelAsync with
    ''' the same userState, and a cancelled completion carries no usable outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetExtensionForLicenseCompletedEventHandler(ByVal sender As Object, ByVal e As GetExtensionForLicenseCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetWebEventWithExternalPublishtextCompletedEventHandler(ByVal sender As Object, ByVal e As GetWebEventWithExternalPublishtextCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetEventsFromExtensionsCompletedEventHandler(ByVal sender As Object, ByVal e As GetEventsFromExtensionsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CreateEventForContactADCompletedEventHandler(ByVal sender As Object, ByVal e As CreateEventForContactADCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetEventsByIdsCompletedEventHandler(ByVal sender As Object, ByVal e As GetEventsByIdsCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub CheckForDoubleBookingCompletedEventHandler(ByVal sender As Object, ByVal e As CheckForDoubleBookingCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetEventsOverlappingCheckCompletedEventHandler(ByVal sender As Object, ByVal e As GetEventsOverlappingCheckCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub AssignResourcesWithOffsetCompletedEventHandler(ByVal sender As Object, ByVal e As AssignResourcesWithOffsetCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub UpdateResourceOffsetCompletedEventHandler(ByVal sender As Object, ByVal e As UpdateResourceOffsetCompletedEventArgs)
    
    ''' <summary>
    ''' The event keeps a reference to each attached handler's object. A form that subscribes must
    ''' therefore detach with RemoveHandler when it closes, or it stays alive and keeps receiving
    ''' completions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetResourcesWithOffsetForEventCompletedEventHandler(ByVal sender As Object, ByVal e As GetResourcesWithOffsetForEventCompletedEventArgs)
    
    ''' <summary>
    ''' XmlSerializer writes these members by name, in the XML namespace set below, and never by
    ''' number. Reordering them changes nothing on the wire, while renaming one changes the text
    ''' sent, and an incoming value that matches no member name makes XmlSerializer throw while
    ''' reading the response.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Public Enum CalendarType
        
        '''<remarks/>
        Personal
        
        '''<remarks/>
        Organization
    End Enum
End Namespace
