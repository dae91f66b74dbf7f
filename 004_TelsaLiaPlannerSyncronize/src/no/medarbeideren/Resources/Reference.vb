' Defines the XML data shapes exchanged with a planner SOAP service, plus the event-argument types
' that carry the results of its asynchronous calls. The data classes are plain property bags.
' XmlSerializer reads and writes their public properties as elements in one shared service XML
' namespace. The XmlInclude lists on base classes let an element declared as a base type be read
' as a derived type. There are two hierarchies: resource items (ResourceItem, then
' GetEventsResourceItem, then OffsetResourceItem and GetEventsOrganizationItem) and organizations
' (SerializableOrganization, then OrganizationWithParentOrg, OrganizationWithAddress and
' OrganizationExtended). Each completed-event-args class is built from the object array of one
' finished call, and its Result property first rethrows any failure or cancellation, then returns
' element 0 cast to the expected type.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace no.medarbeideren.Resources
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://services.example/PlannerServices/09/02/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetEventsResourceItem)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetEventsOrganizationItem)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OffsetResourceItem))>  _
    Partial Public Class ResourceItem
        Inherits Object
        
        ''' <summary>
        ''' Backing store for ResourceCaption. The serializer works through the public property, not
        ''' this field, so renaming the field leaves the XML unchanged, while renaming the property
        ''' changes the element name the service sees.
        ''' </summary>
        Private resourceCaptionField As String
        
        ''' <summary>
        ''' Kept as a raw integer with no validation or mapping, so any Int32 value round-trips
        ''' unchanged.
        ''' </summary>
        Private resourceTypeField As Integer
        
        ''' <summary>
        ''' Guid is a value type, so when the XML lacks this element the property keeps its default
        ''' instead of Nothing, and a caller cannot tell a missing id from a default one.
        ''' </summary>
        Private resourceIdField As System.Guid
        
        ''' <summary>
        ''' Spelled with a lowercase i in Organizationid. XmlSerializer matches element names
        ''' case-sensitively, so this spelling must match what the service sends and expects.
        ''' </summary>
        Private organizationidField As System.Guid
        
        '''<remarks/>
        Public Property ResourceCaption() As String
            Get
                ' The accessors only pass values through, with no checks. XmlSerializer includes a
                ' property only when both its getter and setter are public, so hiding either one
                ' drops ResourceCaption from the XML.
                Return Me.resourceCaptionField
            End Get
            Set
                Me.resourceCaptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ResourceType() As Integer
            Get
                Return Me.resourceTypeField
            End Get
            Set
                Me.resourceTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ResourceId() As System.Guid
            Get
                Return Me.resourceIdField
            End Get
            Set
                Me.resourceIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Organizationid() As System.Guid
            Get
                Return Me.organizationidField
            End Get
            Set
                Me.organizationidField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://services.example/PlannerServices/09/02/")>  _
    Partial Public Class RecentSearchItem
        Inherits Object
        
        ''' <summary>
        ''' XmlSerializer writes elements in declaration order, with Id first here, so reordering
        ''' these properties changes the element sequence the service receives.
        ''' </summary>
        Private idField As System.Guid
        
        ''' <summary>
        ''' This property has no IsNullable setting, so a Nothing phrase produces no element at all,
        ''' while an empty string still produces an empty element; the ChangeInfo members behave
        ''' differently.
        ''' </summary>
        Private searchPhraseField As String
        
        ''' <summary>
        ''' A raw integer code passed through unchanged; this class neither names nor checks its
        ''' values.
        ''' </summary>
        Private searchTypeField As Integer
        
        ''' <summary>
        ''' A plain integer with no range check. Nothing here keeps ListIndex unique or contiguous
        ''' across the items of one array.
        ''' </summary>
        Private listIndexField As Integer
        
        ''' <summary>
        ''' The property name F_UserId is used as the element name on the wire, so it stays as
        ''' spelled.
        ''' </summary>
        Private f_UserIdField As System.Guid
        
        '''<remarks/>
        Public Property Id() As System.Guid
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SearchPhrase() As String
            Get
                Return Me.searchPhraseField
            End Get
            Set
                Me.searchPhraseField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SearchType() As Integer
            Get
                Return Me.searchTypeField
            End Get
            Set
                Me.searchTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ListIndex() As Integer
            Get
                Return Me.listIndexField
            End Get
            Set
                Me.listIndexField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property F_UserId() As System.Guid
            Get
                Return Me.f_UserIdField
            End Get
            Set
                Me.f_UserIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://services.example/PlannerServices/09/02/")>  _
    Partial Public Class LocationAddressSerializable
        Inherits Object
        
        ''' <summary>
        ''' Holds one location's address record as independent strings keyed by
        ''' PK_LocationAddressId. It does not inherit from OrganizationWithAddress, so one cannot
        ''' stand in for the other even though Address, Zip and City overlap.
        ''' </summary>
        Private pK_LocationAddressIdField As System.Guid
        
        Private addressField As String
        
        ''' <summary>
        ''' Zip is text rather than a number, so a value with leading zeros such as 0150 keeps its
        ''' zero through the round trip.
        ''' </summary>
        Private zipField As String
        
        Private cityField As String
        
        Private phoneField As String
        
        ''' <summary>
        ''' All eight members are independent, and no property is derived from another, so setting
        ''' City does not change Zip or Kommune.
        ''' </summary>
        Private kommuneField As String
        
        Private countryField As String
        
        ''' <summary>
        ''' Stored as a plain string with no format check; a malformed value is serialized exactly
        ''' as given.
        ''' </summary>
        Private urlField As String
        
        '''<remarks/>
        Public Property PK_LocationAddressId() As System.Guid
            Get
                Return Me.pK_LocationAddressIdField
            End Get
            Set
                Me.pK_LocationAddressIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Zip() As String
            Get
                Return Me.zipField
            End Get
            Set
                Me.zipField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Kommune() As String
            Get
                Return Me.kommuneField
            End Get
            Set
                Me.kommuneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Country() As String
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Url() As String
            Get
                Return Me.urlField
            End Get
            Set
                Me.urlField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://services.example/PlannerServices/09/02/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrganizationWithParentOrg)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrganizationWithAddress)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrganizationExtended))>  _
    Partial Public Class SerializableOrganization
        Inherits Object
        
        ''' <summary>
        ''' Root of the organization hierarchy. Its XmlInclude list names all three subclasses, so
        ''' an element typed as SerializableOrganization but marked with xsi:type can be read as any
        ''' of them. A new subclass left out of that list makes such a response fail to deserialize.
        ''' </summary>
        Private idField As System.Guid
        
        Private nameField As String
        
        ''' <summary>
        ''' A second Guid stored alongside Id. Nothing in this class ties the two values together or
        ''' checks that either one is set.
        ''' </summary>
        Private sSOEntityIdField As System.Guid
        
        '''<remarks/>
        Public Property Id() As System.Guid
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SSOEntityId() As System.Guid
            Get
                Return Me.sSOEntityIdField
            End Get
            Set
                Me.sSOEntityIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://services.example/PlannerServices/09/02/")>  _
    Partial Public Class OrganizationWithParentOrg
        Inherits SerializableOrganization
        
        ''' <summary>
        ''' Adds a parent link so that a flat array of organizations can describe a tree, with each
        ''' ParentOrgId pointing at another item's Id. XmlSerializer writes the inherited Id, Name
        ''' and SSOEntityId before this element.
        ''' </summary>
        Private parentOrgIdField As System.Guid
        
        '''<remarks/>
        Public Property ParentOrgId() As System.Guid
            Get
                Return Me.parentOrgIdField
            End Get
            Set
                Me.parentOrgIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://services.example/PlannerServices/09/02/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrganizationExtended))>  _
    Partial Public Class OrganizationWithAddress
        Inherits SerializableOrganization
        
        ''' <summary>
        ''' These fields share their names with LocationAddressSerializable, but the types are
        ''' unrelated, so copying between them has to go property by property. Because
        ''' OrganizationWithAddress lists OrganizationExtended in XmlInclude, a value of this type
        ''' may hold the extended form.
        ''' </summary>
        Private addressField As String
        
        Private zipField As String
        
        Private cityField As String
        
        '''<remarks/>
        Public Property Address() As String
            Get
                Return Me.addressField
            End Get
            Set
                Me.addressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Zip() As String
            Get
                Return Me.zipField
            End Get
            Set
                Me.zipField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://services.example/PlannerServices/09/02/")>  _
    Partial Public Class OrganizationExtended
        Inherits OrganizationWithAddress
        
        ''' <summary>
        ''' Deepest level of the organization hierarchy. An instance carries Id, Name and
        ''' SSOEntityId, then Address, Zip and City from its bases, then EMail, Phone and
        ''' Webaddress, and is serialized in that order.
        ''' </summary>
        Private eMailField As String
        
        ''' <summary>
        ''' Separate from LocationAddressSerializable.Phone; both are unchecked strings.
        ''' </summary>
        Private phoneField As String
        
        Private webaddressField As String
        
        '''<remarks/>
        Public Property EMail() As String
            Get
                Return Me.eMailField
            End Get
            Set
                Me.eMailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Webaddress() As String
            Get
                Return Me.webaddressField
            End Get
            Set
                Me.webaddressField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://services.example/PlannerServices/09/02/")>  _
    Partial Public Class ChangeInfo
        Inherits Object
        
        ''' <summary>
        ''' Nullable(Of Guid) lets the creator id be absent, which a plain Guid cannot express. With
        ''' IsNullable:=True on the property, a missing value is written as an element marked
        ''' xsi:nil instead of being left out.
        ''' </summary>
        Private createdByIdField As System.Nullable(Of System.Guid)
        
        ''' <summary>
        ''' The name strings have no IsNullable, so a Nothing name is omitted from the XML rather
        ''' than sent as nil, and a reader sees the same result for an omitted name and an unset
        ''' one.
        ''' </summary>
        Private createdByNameField As String
        
        ''' <summary>
        ''' A Date with HasValue False round-trips as a nil element, while a set value is written in
        ''' XML date-time form.
        ''' </summary>
        Private createdDateTimeField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The modification fields mirror the creation fields one for one. Nothing here requires
        ''' ModifiedDateTime to be later than CreatedDateTime or the id and name to be set together.
        ''' </summary>
        Private modifiedByIdField As System.Nullable(Of System.Guid)
        
        Private modifiedByNameField As String
        
        Private modifiedDateTimeField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property CreatedById() As System.Nullable(Of System.Guid)
            Get
                Return Me.createdByIdField
            End Get
            Set
                Me.createdByIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreatedByName() As String
            Get
                Return Me.createdByNameField
            End Get
            Set
                Me.createdByNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property CreatedDateTime() As System.Nullable(Of Date)
            Get
                Return Me.createdDateTimeField
            End Get
            Set
                Me.createdDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ModifiedById() As System.Nullable(Of System.Guid)
            Get
                Return Me.modifiedByIdField
            End Get
            Set
                Me.modifiedByIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ModifiedByName() As String
            Get
                Return Me.modifiedByNameField
            End Get
            Set
                Me.modifiedByNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property ModifiedDateTime() As System.Nullable(Of Date)
            Get
                Return Me.modifiedDateTimeField
            End Get
            Set
                Me.modifiedDateTimeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://services.example/PlannerServices/09/02/")>  _
    Partial Public Class LabelSerialized
        Inherits Object
        
        ''' <summary>
        ''' Label text, an integer Color and an Id. GetLabelsCompletedEventArgs and
        ''' GetOrganizationDefinedLabelsCompletedEventArgs both return arrays of this type.
        ''' </summary>
        Private labelCaptionField As String
        
        ''' <summary>
        ''' Color is an Int32 passed through unconverted, so a value of 255 is sent and read back as
        ''' 255, not as a color structure.
        ''' </summary>
        Private colorField As Integer
        
        Private idField As System.Guid
        
        '''<remarks/>
        Public Property LabelCaption() As String
            Get
                Return Me.labelCaptionField
            End Get
            Set
                Me.labelCaptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Color() As Integer
            Get
                Return Me.colorField
            End Get
            Set
                Me.colorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Id() As System.Guid
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://services.example/PlannerServices/09/02/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetEventsOrganizationItem)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OffsetResourceItem))>  _
    Partial Public Class GetEventsResourceItem
        Inherits ResourceItem
        
        ''' <summary>
        ''' Adds an integer TempResourceId to the ResourceItem members. Its XmlInclude list names
        ''' both subclasses, so when an array declared as ResourceItem() arrives, each element can
        ''' resolve to any of the four resource types through its xsi:type.
        ''' </summary>
        Private tempResourceIdField As Integer
        
        '''<remarks/>
        Public Property TempResourceId() As Integer
            Get
                Return Me.tempResourceIdField
            End Get
            Set
                Me.tempResourceIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://services.example/PlannerServices/09/02/")>  _
    Partial Public Class OffsetResourceItem
        Inherits GetEventsResourceItem
        
        ''' <summary>
        ''' OffsetStart and OffsetEnd are independent integers. The class does not require
        ''' OffsetStart to be at most OffsetEnd, so a pair such as 10 and 5 serializes unchanged.
        ''' </summary>
        Private offsetStartField As Integer
        
        Private offsetEndField As Integer
        
        ''' <summary>
        ''' Another raw integer code that the class neither validates nor interprets.
        ''' </summary>
        Private statusField As Integer
        
        '''<remarks/>
        Public Property OffsetStart() As Integer
            Get
                Return Me.offsetStartField
            End Get
            Set
                Me.offsetStartField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OffsetEnd() As Integer
            Get
                Return Me.offsetEndField
            End Get
            Set
                Me.offsetEndField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As Integer
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://services.example/PlannerServices/09/02/")>  _
    Partial Public Class GetEventsOrganizationItem
        Inherits GetEventsResourceItem
        
        ''' <summary>
        ''' Four include flags sit on top of the resource members. Boolean is a value type, so a
        ''' flag missing from the XML reads as False, and a False flag is still written out as an
        ''' element.
        ''' </summary>
        Private includeGroupsField As Boolean
        
        Private includeUsersField As Boolean
        
        Private includeEquipmentField As Boolean
        
        Private includeLocationsField As Boolean
        
        '''<remarks/>
        Public Property IncludeGroups() As Boolean
            Get
                Return Me.includeGroupsField
            End Get
            Set
                Me.includeGroupsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IncludeUsers() As Boolean
            Get
                Return Me.includeUsersField
            End Get
            Set
                Me.includeUsersField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IncludeEquipment() As Boolean
            Get
                Return Me.includeEquipmentField
            End Get
            Set
                Me.includeEquipmentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IncludeLocations() As Boolean
            Get
                Return Me.includeLocationsField
            End Get
            Set
                Me.includeLocationsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetEquipmentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw object array from one finished call. Result reads only element 0, so any
        ''' later elements are ignored.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to this assembly. The base constructor stores exception,
        ''' cancelled and userState, which surface as Error, Cancelled and UserState, and the
        ''' results array reference is kept as given even when an error is set.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResourceItem()
            Get
                ' Must run before results is touched. It throws InvalidOperationException if the
                ' call was cancelled, or a TargetInvocationException wrapping Error if the call
                ' failed, so a failed call surfaces as an exception rather than as a cast of
                ' absent data.
                Me.RaiseExceptionIfNecessary
                ' CType on an array succeeds when element 0 is Nothing or an array whose elements
                ' are ResourceItem or a subclass, through array covariance. A Nothing element
                ' yields Nothing, not an empty array.
                Return CType(Me.results(0),ResourceItem())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetGroupsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the equipment event args: a single result slot at index 0, typed as
        ''' ResourceItem().
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResourceItem()
            Get
                ' Every read of Result repeats the error check. The stored array is returned by
                ' reference, so changes a handler makes to its elements are seen by later readers.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ResourceItem())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetLocationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' For a successful call, results must hold at least one element. An empty array makes
        ''' Result throw IndexOutOfRangeException after the error check passes, and a Nothing array
        ''' makes it throw NullReferenceException.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResourceItem()
            Get
                Me.RaiseExceptionIfNecessary
                ' Elements may be any of the four resource types registered through XmlInclude, so
                ' code that needs TempResourceId or the offsets must test each element's runtime
                ' type.
                Return CType(Me.results(0),ResourceItem())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetContactsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' One result slot at index 0, read as ResourceItem() by Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResourceItem()
            Get
                ' UserState, set in the constructor, lets a handler tell overlapping calls apart;
                ' Result itself ignores it.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ResourceItem())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetLabelsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the call's results, with the label array expected at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As LabelSerialized()
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast targets LabelSerialized(), an element type unrelated to the resource
                ' items, so pairing this args class with a call that returns resource items throws
                ' InvalidCastException here.
                Return CType(Me.results(0),LabelSerialized())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetChangeInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the call's results, with a single ChangeInfo expected at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ChangeInfo
            Get
                Me.RaiseExceptionIfNecessary
                ' Result is one ChangeInfo rather than an array, and each of its four nullable
                ' members can be empty on its own.
                Return CType(Me.results(0),ChangeInfo)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetOrganizationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' One result slot at index 0, read as a ResourceItem array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResourceItem()
            Get
                Me.RaiseExceptionIfNecessary
                ' Organizations come back typed as ResourceItem() here, not as
                ' SerializableOrganization. Elements may be GetEventsOrganizationItem instances
                ' carrying the include flags.
                Return CType(Me.results(0),ResourceItem())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetUsersOrganizationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the results of the user-organizations call; only index 0 is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResourceItem()
            Get
                Me.RaiseExceptionIfNecessary
                ' Same cast as GetOrganizationsCompletedEventArgs, so code that handles one result
                ' can handle the other.
                Return CType(Me.results(0),ResourceItem())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetOrganizationInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the results of the organization-info call, with a single organization expected at
        ''' index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As OrganizationWithAddress
            Get
                Me.RaiseExceptionIfNecessary
                ' Typed as OrganizationWithAddress. Because that class lists OrganizationExtended
                ' in XmlInclude, the object may be an OrganizationExtended, and a TypeOf test
                ' exposes EMail, Phone and Webaddress.
                Return CType(Me.results(0),OrganizationWithAddress)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetTopLevelOrgCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the results of the top-level organization call; only index 0 is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As OrganizationWithAddress
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the same type as GetOrganizationInfoCompletedEventArgs. ParentOrgId is
                ' not part of OrganizationWithAddress, so the result carries no parent link.
                Return CType(Me.results(0),OrganizationWithAddress)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetOrganizationDefinedLabelsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the call's results, with a label array expected at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As LabelSerialized()
            Get
                Me.RaiseExceptionIfNecessary
                ' Same element type as GetLabelsCompletedEventArgs, so both label lists can share
                ' one display path.
                Return CType(Me.results(0),LabelSerialized())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetOrgWithChildrenCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the results of the organization-tree call; only index 0 is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As OrganizationWithParentOrg()
            Get
                Me.RaiseExceptionIfNecessary
                ' To rebuild the tree, a caller matches each element's ParentOrgId to another
                ' element's Id. For example, items A and B, where B.ParentOrgId equals A.Id, make
                ' B a child of A.
                Return CType(Me.results(0),OrganizationWithParentOrg())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetAvailableLocationsForEventExtensionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' One result slot at index 0, read as ResourceItem().
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResourceItem()
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast is unchanged from the other resource lists, so the XmlInclude rules on
                ' ResourceItem decide which subclasses can appear.
                Return CType(Me.results(0),ResourceItem())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetLocationsForExtensionAndOrganizationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the results of the extension-and-organization location call; only index 0 is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResourceItem()
            Get
                Me.RaiseExceptionIfNecessary
                ' Rethrows failure or cancellation first, then returns the array by reference
                ' without copying.
                Return CType(Me.results(0),ResourceItem())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetUsersEquipmentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' One result slot at index 0 for the user's equipment list.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResourceItem()
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element 0 yields Nothing rather than an empty array, so callers
                ' iterating the result should check for Nothing first.
                Return CType(Me.results(0),ResourceItem())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetUsersGroupsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' One result slot at index 0 for the user's group list.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResourceItem()
            Get
                Me.RaiseExceptionIfNecessary
                ' Same ResourceItem() cast as the other user lists; elements may be subclasses and
                ' need a runtime type test.
                Return CType(Me.results(0),ResourceItem())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetUsersLocationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' One result slot at index 0 for the user's location list.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResourceItem()
            Get
                Me.RaiseExceptionIfNecessary
                ' The error check runs before the index read, so a cancelled call throws
                ' InvalidOperationException even when results is Nothing.
                Return CType(Me.results(0),ResourceItem())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetUsersContactsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' One result slot at index 0 for the user's contact list.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResourceItem()
            Get
                Me.RaiseExceptionIfNecessary
                ' Element 0 must be a ResourceItem array or Nothing; any other object makes this
                ' cast throw InvalidCastException.
                Return CType(Me.results(0),ResourceItem())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetLocationAddressCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the call's results, with a single address record expected at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As LocationAddressSerializable
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns one LocationAddressSerializable, and a Nothing element yields Nothing.
                Return CType(Me.results(0),LocationAddressSerializable)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class AddAddressToLocationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the call's results, with a boxed Boolean expected at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' CType unboxes a Boolean directly, and a boxed string such as "True" is converted
                ' by VB rules. If element 0 is Nothing the conversion gives False, so an absent
                ' value reads the same as a reported False.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class SimpleSearchResourcesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' One result slot at index 0 for the simple search hits.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResourceItem()
            Get
                Me.RaiseExceptionIfNecessary
                ' Search hits arrive as ResourceItem() and may mix resource subclasses in a single
                ' array.
                Return CType(Me.results(0),ResourceItem())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class SaveRecentSearcListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the call's results, with a boxed Boolean expected at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' Same Boolean conversion as AddAddressToLocationCompletedEventArgs, so a Nothing
                ' element also reads as False here.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetRecentSearchListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the call's results, with a RecentSearchItem array expected at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As RecentSearchItem()
            Get
                Me.RaiseExceptionIfNecessary
                ' The array is returned in the order received and is not re-sorted by ListIndex
                ' here.
                Return CType(Me.results(0),RecentSearchItem())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class SearchContactsByStaffFunctionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' One result slot at index 0 for contacts found by staff function.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResourceItem()
            Get
                Me.RaiseExceptionIfNecessary
                ' Uses the same ResourceItem() cast as the other contact lists, so contact results
                ' from either source can be handled alike.
                Return CType(Me.results(0),ResourceItem())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class AdvancedSearchLocationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' One result slot at index 0 for the advanced location search.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ResourceItem()
            Get
                Me.RaiseExceptionIfNecessary
                ' The last of the event-args classes, and it follows the same rule as the others:
                ' check the error, then cast element 0 to the declared type.
                Return CType(Me.results(0),ResourceItem())
            End Get
        End Property
    End Class
    
End Namespace
