' Stand-in planner services: the operations (DNS, SSO, contexts, events, resources), named and typed as 004's proxies, on the data file's state.
Public Class Planner
    Public Data As PlannerData
    Public Changed As Boolean
    ''' <summary>scheme://host:port of the request, for the DNS map.</summary>
    Public BaseUrl As String

    ' ---- DNS ----
    Public Function GetServerAddress(ByVal serviceName As String, ByRef errorDescription As String) As String
        Select Case serviceName
            Case "SSO" : Return BaseUrl & Server.PathOf(GetType(com.mylabora.wsu.SSO))
            Case "PlannerEvents2" : Return BaseUrl & Server.PathOf(GetType(no.medarbeideren.Events.EventsService))
            Case "PlannerResources2" : Return BaseUrl & Server.PathOf(GetType(no.medarbeideren.Resources.ResourcesService))
        End Select
        errorDescription = "Unknown service: " & serviceName
        Return ""
    End Function

    ' ---- SSO ----
    Public Function AuthUser(ByVal username As String, ByVal password As String) As Guid
        Dim u = FindUser(username, password)
        Return If(u Is Nothing, Guid.Empty, u.Id)
    End Function

    ' ---- ContextService ----
    Public Function GetAvailableContextsForUser(ByVal id As Guid) As contextLookup.UserContext()
        Return ToUserContexts(Data.Contexts.Where(Function(c) c.UserId = id))
    End Function

    Public Function GetAvailableContextsForUserInTopOrg(ByVal userId As Guid, ByVal toppOrgId As Guid) As contextLookup.UserContext()
        Return ToUserContexts(Data.Contexts.Where(Function(c) c.UserId = userId AndAlso c.TopOrgId = toppOrgId))
    End Function

    ' ---- EventsService ----
    Public Function CreateEvent(ByVal UserName As String, ByVal Password As String, ByVal ProductId As Guid, ByVal EventSubject As String, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventLabelColorId As Guid, ByVal EventLabelColor As Integer, ByVal ProductContent() As Byte, ByVal PrivateEvent As Boolean, ByVal [ReadOnly] As Boolean, ByVal AssignMe As Boolean) As Guid
        Dim u = Authenticate(UserName, Password)
        Dim ev As New PlannerEvent With {.Id = Guid.NewGuid(), .ProductId = ProductId, .CreatedBy = u.Id, .Created = New Date(Now.Ticks)}
        Data.Events.Add(ev)
        SetEvent(ev, u, EventSubject, StartDateTime, EndDateTime, EventLabelColorId, EventLabelColor, ProductContent, PrivateEvent, [ReadOnly])
        Return ev.Id
    End Function

    Public Function UpdateEvent(ByVal UserName As String, ByVal Password As String, ByVal ProductId As Guid, ByVal EventId As Guid, ByVal StartDateTime As Date, ByVal EndDateTime As Date, ByVal EventSubject As String, ByVal EventLabelColorId As Guid, ByVal EventLabelColor As Integer, ByVal [ReadOnly] As Boolean, ByVal ProductContent() As Byte, ByVal PrivateEvent As Boolean) As Boolean
        Dim u = Authenticate(UserName, Password)
        SetEvent(FindEvent(EventId), u, EventSubject, StartDateTime, EndDateTime, EventLabelColorId, EventLabelColor, ProductContent, PrivateEvent, [ReadOnly])
        Return True
    End Function

    Public Function DeleteEvent(ByVal UserName As String, ByVal Password As String, ByVal ProductId As Guid, ByVal EventId As Guid) As Boolean
        Authenticate(UserName, Password)
        Dim ev = LiveEvent(EventId)
        If ev Is Nothing Then Return False
        ev.Deleted = True
        Changed = True
        Return True
    End Function

    Public Function GetEvent(ByVal Username As String, ByVal Password As String, ByVal ProductId As Guid, ByVal EventId As Guid) As no.medarbeideren.Events.EventSerialized
        Authenticate(Username, Password)
        Return ToSerialized(FindEvent(EventId))
    End Function

    Public Function GetEventsByIds(ByVal Username As String, ByVal Password As String, ByVal ProductId As Guid, ByVal EventIds() As Guid) As no.medarbeideren.Events.EventSerialized()
        Authenticate(Username, Password)
        Dim ids = If(EventIds, New Guid() {})
        Return Data.Events.Where(Function(e) Not e.Deleted AndAlso ids.Contains(e.Id)).Select(AddressOf ToSerialized).ToArray()
    End Function

    Public Function AssignResources(ByVal Username As String, ByVal Password As String, ByVal EventId As Guid, ByVal ResourceItems() As no.medarbeideren.Events.ResourceItem, ByVal ProductId As Guid) As Boolean
        Authenticate(Username, Password)
        Dim ev = FindEvent(EventId)
        For Each item In If(ResourceItems, New no.medarbeideren.Events.ResourceItem() {})
            If Not ev.Resources.Exists(Function(r) r.Id = item.ResourceId) Then
                ev.Resources.Add(New EventResource With {.Id = item.ResourceId, .Name = item.ResourceCaption, .Type = item.ResourceType, .OrganisationId = item.Organizationid})
            End If
        Next
        Changed = True
        Return True
    End Function

    Public Function UnassignResources(ByVal Username As String, ByVal Password As String, ByVal EventId As Guid, ByVal ResourceItems() As no.medarbeideren.Events.ResourceItem, ByVal ProductId As Guid) As Boolean
        Authenticate(Username, Password)
        Dim ev = FindEvent(EventId)
        For Each item In If(ResourceItems, New no.medarbeideren.Events.ResourceItem() {})
            ev.Resources.RemoveAll(Function(r) r.Id = item.ResourceId)
        Next
        Changed = True
        Return True
    End Function

    Public Function PublishOrUnpublishEvent(ByVal Username As String, ByVal Password As String, ByVal ProductId As Guid, ByVal EventId As Guid, ByVal Publish As Boolean, ByVal PublishText As String) As Boolean
        Authenticate(Username, Password)
        Dim ev = LiveEvent(EventId)
        If ev Is Nothing Then Return False
        ev.Published = Publish
        ev.PublishText = PublishText
        Changed = True
        Return True
    End Function

    Public Function SetExternalPublishText(ByVal Username As String, ByVal Password As String, ByVal ProductId As Guid, ByVal EventId As Guid, ByVal ExternalPublishText As String) As Boolean
        Authenticate(Username, Password)
        Dim ev = LiveEvent(EventId)
        If ev Is Nothing Then Return False
        ev.ExternalPublishText = ExternalPublishText
        Changed = True
        Return True
    End Function

    Public Sub AddEventExtensionToEvent(ByVal Username As String, ByVal Password As String, ByVal ProductId As Guid, ByVal EventId As Guid, ByVal ExtensionId As Guid)
        Authenticate(Username, Password)
        Dim ev = FindEvent(EventId)
        If Not ev.Extensions.Contains(ExtensionId) Then ev.Extensions.Add(ExtensionId)
        Changed = True
    End Sub

    Public Function RemoveExtensionFromEvent(ByVal Username As String, ByVal Password As String, ByVal ProductId As Guid, ByVal EventId As Guid, ByVal ExtensionId As Guid) As Boolean
        Authenticate(Username, Password)
        FindEvent(EventId).Extensions.Remove(ExtensionId)
        Changed = True
        Return True
    End Function

    ' ---- ResourcesService: the Get* lists cover the user's contexts, the GetUsers* ones the planner user's context ----
    Public Function GetGroups(ByVal Username As String, ByVal Password As String, ByVal ProductId As Guid) As no.medarbeideren.Resources.ResourceItem()
        Return Items(Data.Groups, 3, OrgsOf(Authenticate(Username, Password), Nothing))
    End Function

    Public Function GetLocations(ByVal Username As String, ByVal Password As String, ByVal ProductId As Guid) As no.medarbeideren.Resources.ResourceItem()
        Return Items(Data.Locations, 2, OrgsOf(Authenticate(Username, Password), Nothing))
    End Function

    Public Function GetOrganizations(ByVal Username As String, ByVal Password As String, ByVal ProductId As Guid) As no.medarbeideren.Resources.ResourceItem()
        Return OrgItems(OrgsOf(Authenticate(Username, Password), Nothing))
    End Function

    Public Function GetUsersLocations(ByVal Username As String, ByVal Password As String, ByVal ProductId As Guid, ByVal PlannerUserId As Guid) As no.medarbeideren.Resources.ResourceItem()
        Return Items(Data.Locations, 2, OrgsOf(Authenticate(Username, Password), PlannerUserId))
    End Function

    Public Function GetUsersOrganizations(ByVal Username As String, ByVal Password As String, ByVal ProductId As Guid, ByVal PlannerUserId As Guid) As no.medarbeideren.Resources.ResourceItem()
        Return OrgItems(OrgsOf(Authenticate(Username, Password), PlannerUserId))
    End Function

    Public Function GetUsersContacts(ByVal Username As String, ByVal Password As String, ByVal ProductId As Guid, ByVal PlannerUserId As Guid) As no.medarbeideren.Resources.ResourceItem()
        Return Items(Data.Contacts, 5, OrgsOf(Authenticate(Username, Password), PlannerUserId))
    End Function

    Public Function GetTopLevelOrg(ByVal Username As String, ByVal Password As String, ByVal ProductId As Guid, ByVal PlannerUserId As Guid) As no.medarbeideren.Resources.OrganizationWithAddress
        Dim u = Authenticate(Username, Password)
        Dim ctx = Data.Contexts.Find(Function(c) c.UserId = u.Id AndAlso c.PlannerUserId = PlannerUserId)
        If ctx Is Nothing Then Throw New Exception("No context for planner user " & PlannerUserId.ToString())
        Dim o = Data.Organisations.Find(Function(x) x.Id = ctx.TopOrgId)
        If o Is Nothing Then Throw New Exception("Unknown organisation " & ctx.TopOrgId.ToString())
        Return New no.medarbeideren.Resources.OrganizationWithAddress With {.Id = o.Id, .Name = o.Name, .Address = o.Address, .Zip = o.Zip, .City = o.City}
    End Function

    Public Function GetLabels(ByVal Username As String, ByVal Password As String, ByVal ProductId As Guid, ByVal OrganizationId As Guid) As no.medarbeideren.Resources.LabelSerialized()
        Authenticate(Username, Password)
        Return Data.Labels.Where(Function(l) l.OrganisationId = OrganizationId).Select(Function(l) New no.medarbeideren.Resources.LabelSerialized With {.LabelCaption = l.Caption, .Color = l.Color, .Id = l.Id}).ToArray()
    End Function

    ' ---- helpers ----
    Private Function FindUser(ByVal name As String, ByVal password As String) As User
        Return Data.Users.Find(Function(u) String.Equals(u.Name, name, StringComparison.OrdinalIgnoreCase) AndAlso u.Password = password)
    End Function

    Private Function Authenticate(ByVal name As String, ByVal password As String) As User
        Dim u = FindUser(name, password)
        If u Is Nothing Then Throw New Exception("Invalid user name or password")
        Return u
    End Function

    ''' <summary>The event with this id unless it is unknown or deleted (Nothing then).</summary>
    Private Function LiveEvent(ByVal id As Guid) As PlannerEvent
        Return Data.Events.Find(Function(e) e.Id = id AndAlso Not e.Deleted)
    End Function

    Private Function FindEvent(ByVal id As Guid) As PlannerEvent
        Dim ev = LiveEvent(id)
        If ev Is Nothing Then Throw New Exception("Event " & id.ToString() & " does not exist")
        Return ev
    End Function

    Private Sub SetEvent(ByVal ev As PlannerEvent, ByVal u As User, ByVal subject As String, ByVal start As Date, ByVal [end] As Date, ByVal labelId As Guid, ByVal labelColor As Integer, ByVal content() As Byte, ByVal isPrivate As Boolean, ByVal isReadOnly As Boolean)
        ev.Subject = subject : ev.Start = start : ev.End = [end]
        ev.LabelColorId = labelId : ev.LabelColor = labelColor
        ev.Message = If(content Is Nothing, Nothing, System.Text.Encoding.UTF8.GetString(content))
        ev.IsPrivate = isPrivate : ev.IsReadOnly = isReadOnly
        ev.ModifiedBy = u.Id : ev.Modified = New Date(Now.Ticks)
        Changed = True
    End Sub

    Private Function ToSerialized(ByVal ev As PlannerEvent) As no.medarbeideren.Events.EventSerialized
        Return New no.medarbeideren.Events.EventSerialized With {.PK_EventId = ev.Id, .F_CreatedUserId = ev.CreatedBy, .CreatedDateTime = ev.Created,
            .F_ModifiedUserid = ev.ModifiedBy, .ModifiedDateTime = ev.Modified, .EventLabelColor = ev.LabelColor, .EventSubject = ev.Subject,
            .IsPrivate = ev.IsPrivate, .EventMessage = ev.Message, .StartDateTime = ev.Start, .EndDateTime = ev.End,
            .ScheduledResources = ev.Resources.Select(Function(r) New no.medarbeideren.Events.ResourceItem With {.ResourceCaption = r.Name, .ResourceType = r.Type, .ResourceId = r.Id, .Organizationid = r.OrganisationId}).ToArray()}
    End Function

    Private Function ToUserContexts(ByVal contexts As IEnumerable(Of Context)) As contextLookup.UserContext()
        Return contexts.Select(Function(c) New contextLookup.UserContext With {.PlannerUserId = c.PlannerUserId, .ContextName = c.Name, .ContextAddresses = New String() {c.Address}}).ToArray()
    End Function

    ''' <summary>The top organisations of the user's contexts (only the planner user's one when given) and all organisations below them.</summary>
    Private Function OrgsOf(ByVal u As User, ByVal plannerUserId As Guid?) As List(Of Guid)
        Dim ids = Data.Contexts.Where(Function(c) c.UserId = u.Id AndAlso (plannerUserId Is Nothing OrElse c.PlannerUserId = plannerUserId.Value)).Select(Function(c) c.TopOrgId).Distinct().ToList()
        Dim i = 0
        Do While i < ids.Count
            Dim parent = ids(i)
            ids.AddRange(Data.Organisations.Where(Function(o) o.ParentId = parent AndAlso Not ids.Contains(o.Id)).Select(Function(o) o.Id).ToList())
            i += 1
        Loop
        Return ids
    End Function

    Private Function Items(ByVal list As List(Of Resource), ByVal type As Integer, ByVal orgs As List(Of Guid)) As no.medarbeideren.Resources.ResourceItem()
        Return list.Where(Function(r) orgs.Contains(r.OrganisationId)).Select(Function(r) New no.medarbeideren.Resources.ResourceItem With {.ResourceCaption = r.Name, .ResourceType = type, .ResourceId = r.Id, .Organizationid = r.OrganisationId}).ToArray()
    End Function

    Private Function OrgItems(ByVal orgs As List(Of Guid)) As no.medarbeideren.Resources.ResourceItem()
        Return Items(Data.Organisations.Select(Function(o) New Resource With {.Id = o.Id, .Name = o.Name, .OrganisationId = o.Id}).ToList(), 1, orgs)
    End Function
End Class
