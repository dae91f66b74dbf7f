' Declares the data classes that XmlSerializer reads and writes when events, resources, favourite
' calendars, conflict reports, event statistics and calendar-sync settings are exchanged as XML.
' Each class is a set of public read/write properties over private fields. No property validates,
' converts or copies its value, so every value from the caller or from the XML is stored exactly
' as given. There are three inheritance chains. ResourceItem leads to GetEventsResourceItem, which
' leads to OffsetResourceItem or GetEventsOrganizationItem. EventSerialized leads to
' WebEventSerializable and its two subclasses. SimpleGetEventsEvent leads to GetEventsEvent.
' XmlInclude attributes on each base let the serializer write and read the derived types through
' xsi:type. Types also nest: ConflictDate holds ConflictEvent items, each of which carries a
' DateSpan, while ResourceTemplate and EventSerialized hold ResourceItem arrays.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace no.medarbeideren.Events
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/")>  _
    Partial Public Class FavouriteCalendarSerializable
        
        ''' <summary>
        ''' XmlSerializer names each element after its public property, while SerializableAttribute
        ''' makes binary serialization use these private field names. Renaming either one changes a
        ''' different wire format, so both names should be treated as part of the contract. Guid is
        ''' a value type, so this key is written even when it was never assigned; it cannot be
        ''' Nothing to mark a missing record.
        ''' </summary>
        Private pK_FavCalendarIdField As System.Guid
        
        ''' <summary>
        ''' Holds a user Guid alongside the calendar key. Nothing here checks that it refers to an
        ''' existing user or that it differs from PK_FavCalendarId.
        ''' </summary>
        Private fK_UserIDField As System.Guid
        
        ''' <summary>
        ''' Strings start as Nothing. XmlSerializer leaves out the element for a Nothing string,
        ''' because no IsNullable is set. A reader therefore sees no element at all, which differs
        ''' from an empty element for an empty string.
        ''' </summary>
        Private calenderNameField As String
        
        ''' <summary>
        ''' The query is carried as opaque text. This class neither parses nor checks it, so its
        ''' format is whatever the sending and receiving sides agree on.
        ''' </summary>
        Private calenderQueryField As String
        
        ''' <summary>
        ''' Booleans default to False and are always written, so a newly created object sends False
        ''' for this flag and for ShowLocations.
        ''' </summary>
        Private availableOnWebField As Boolean
        
        Private showLocationsField As Boolean
        
        '''<remarks/>
        Public Property PK_FavCalendarId() As System.Guid
            Get
                ' Getters return the stored value directly, and setters store it with no checks or
                ' change notification. The same holds for every property in this file.
                Return Me.pK_FavCalendarIdField
            End Get
            Set
                Me.pK_FavCalendarIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FK_UserID() As System.Guid
            Get
                Return Me.fK_UserIDField
            End Get
            Set
                Me.fK_UserIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CalenderName() As String
            Get
                Return Me.calenderNameField
            End Get
            Set
                Me.calenderNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CalenderQuery() As String
            Get
                Return Me.calenderQueryField
            End Get
            Set
                Me.calenderQueryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AvailableOnWeb() As Boolean
            Get
                Return Me.availableOnWebField
            End Get
            Set
                Me.availableOnWebField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ShowLocations() As Boolean
            Get
                Return Me.showLocationsField
            End Get
            Set
                Me.showLocationsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ConflictEvent
        
        ''' <summary>
        ''' The fields are listed in the order XmlSerializer writes their properties as child
        ''' elements. Reordering the property declarations changes the element order in the XML.
        ''' </summary>
        Private eventIdField As System.Guid
        
        ''' <summary>
        ''' StartDateTime and EndDateTime are independent, and nothing enforces start not after end.
        ''' XmlSerializer writes a Date as xs:dateTime, and the value's Kind decides whether an
        ''' offset is included. Both sides must therefore agree on local versus UTC times.
        ''' </summary>
        Private startDateTimeField As Date
        
        Private endDateTimeField As Date
        
        Private eventSubjectField As String
        
        ''' <summary>
        ''' An Integer resource key, unlike the Guid ResourceId on ResourceItem. It shares its name
        ''' with GetEventsResourceItem.TempResourceId and is similar to TempResId on EventsStat and
        ''' SimpleGetEventsEvent, but nothing in this file connects these values.
        ''' </summary>
        Private tempResourceIdField As Integer
        
        ''' <summary>
        ''' The resource name is copied text, not a reference to a ResourceItem. It will not follow
        ''' changes to any resource's caption.
        ''' </summary>
        Private resourceNameField As String
        
        ''' <summary>
        ''' Typed as the DateSpan class, not the ConflictDate class declared further down. The name
        ''' ConflictDate means a property here and a type there. Being a reference, it stays Nothing
        ''' until set, and it is then left out of the XML.
        ''' </summary>
        Private conflictDateField As DateSpan
        
        '''<remarks/>
        Public Property EventId() As System.Guid
            Get
                Return Me.eventIdField
            End Get
            Set
                Me.eventIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StartDateTime() As Date
            Get
                Return Me.startDateTimeField
            End Get
            Set
                Me.startDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EndDateTime() As Date
            Get
                Return Me.endDateTimeField
            End Get
            Set
                Me.endDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EventSubject() As String
            Get
                Return Me.eventSubjectField
            End Get
            Set
                Me.eventSubjectField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TempResourceId() As Integer
            Get
                Return Me.tempResourceIdField
            End Get
            Set
                Me.tempResourceIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ResourceName() As String
            Get
                Return Me.resourceNameField
            End Get
            Set
                Me.resourceNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ConflictDate() As DateSpan
            Get
                ' Returns the same DateSpan instance that is stored. Changing Fra or Til through
                ' the result changes this event's span too.
                Return Me.conflictDateField
            End Get
            Set
                ' Stores the caller's DateSpan reference without copying it. Several ConflictEvent
                ' objects can end up sharing one span, and editing that span affects all of them.
                Me.conflictDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class DateSpan
        
        ''' <summary>
        ''' Fra and Til are plain Dates with no ordering check, so Til earlier than Fra is accepted.
        ''' When left unset, each is Date.MinValue and is still written, because Date cannot be
        ''' Nothing.
        ''' </summary>
        Private fraField As Date
        
        Private tilField As Date
        
        '''<remarks/>
        Public Property Fra() As Date
            Get
                ' The getter hands back the Date value itself. Date is a structure, so callers
                ' receive a copy and cannot alter this field except through the setter.
                Return Me.fraField
            End Get
            Set
                Me.fraField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Til() As Date
            Get
                Return Me.tilField
            End Get
            Set
                Me.tilField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ConflictDate
        
        ''' <summary>
        ''' Holds its own start and end times next to the Conflicts array. Nothing checks that the
        ''' listed ConflictEvent times fall inside this range.
        ''' </summary>
        Private startDateTimeField As Date
        
        Private endDateTimeField As Date
        
        ''' <summary>
        ''' XmlSerializer writes this array as a wrapper element with one child per ConflictEvent. A
        ''' Nothing array is omitted entirely, while an empty array produces an empty wrapper. On
        ''' reading, a missing element leaves Nothing and an empty wrapper gives a zero-length
        ''' array, so readers should handle both.
        ''' </summary>
        Private conflictsField() As ConflictEvent
        
        '''<remarks/>
        Public Property StartDateTime() As Date
            Get
                Return Me.startDateTimeField
            End Get
            Set
                Me.startDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EndDateTime() As Date
            Get
                Return Me.endDateTimeField
            End Get
            Set
                Me.endDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Conflicts() As ConflictEvent()
            Get
                ' Returns the stored array itself, not a copy. Replacing an element through the
                ' result changes this object's list.
                Return Me.conflictsField
            End Get
            Set
                ' Keeps the caller's array reference. Later changes the caller makes to that array
                ' show up here, and assigning Nothing removes the list from the XML.
                Me.conflictsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class EventExtension
        
        ''' <summary>
        ''' Each extension carries its own Guid. Nothing here ties it to a particular event.
        ''' </summary>
        Private extensionIdField As System.Guid
        
        Private extensionNameField As String
        
        ''' <summary>
        ''' EnrolmentEnabled and MaxParticipants are independent. A limit can be set while enrolment
        ''' is off, and the reverse is also possible.
        ''' </summary>
        Private enrolmentEnabledField As Boolean
        
        ''' <summary>
        ''' An Integer with no range check, so zero or negative values are stored and sent as given.
        ''' Any meaning for such values must come from the code that reads them.
        ''' </summary>
        Private maxParticipantsField As Integer
        
        '''<remarks/>
        Public Property ExtensionId() As System.Guid
            Get
                Return Me.extensionIdField
            End Get
            Set
                Me.extensionIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExtensionName() As String
            Get
                Return Me.extensionNameField
            End Get
            Set
                Me.extensionNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EnrolmentEnabled() As Boolean
            Get
                Return Me.enrolmentEnabledField
            End Get
            Set
                Me.enrolmentEnabledField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MaxParticipants() As Integer
            Get
                Return Me.maxParticipantsField
            End Get
            Set
                Me.maxParticipantsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ResourceTemplate
        
        ''' <summary>
        ''' The template key and F_UserId are both Guids that are always serialized. Neither is
        ''' checked to be set before the object is sent.
        ''' </summary>
        Private pK_ResourceTemplateIdField As System.Guid
        
        Private templateNameField As String
        
        Private f_UserIdField As System.Guid
        
        ''' <summary>
        ''' Declared as ResourceItem(), but ResourceItem lists its three subclasses in XmlInclude.
        ''' Items may therefore be any of them, are written with xsi:type, and come back as the same
        ''' subclass when read. Code reading the array must type-check each item before using
        ''' subclass members.
        ''' </summary>
        Private resourcesToTemplateField() As ResourceItem
        
        '''<remarks/>
        Public Property PK_ResourceTemplateId() As System.Guid
            Get
                Return Me.pK_ResourceTemplateIdField
            End Get
            Set
                Me.pK_ResourceTemplateIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TemplateName() As String
            Get
                Return Me.templateNameField
            End Get
            Set
                Me.templateNameField = value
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
        
        '''<remarks/>
        Public Property ResourcesToTemplate() As ResourceItem()
            Get
                ' Returns the live array. Adding resources requires building a new array and
                ' assigning it through the setter, since arrays cannot grow in place.
                Return Me.resourcesToTemplateField
            End Get
            Set
                Me.resourcesToTemplateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(OffsetResourceItem)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetEventsOrganizationItem)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetEventsResourceItem)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class ResourceItem
        
        ''' <summary>
        ''' Base of the resource hierarchy. Because its XmlInclude names OffsetResourceItem,
        ''' GetEventsOrganizationItem and GetEventsResourceItem, any property or array typed
        ''' ResourceItem can carry those subclasses. A new subclass must be added to those
        ''' attributes or serialization of it will fail.
        ''' </summary>
        Private resourceCaptionField As String
        
        ''' <summary>
        ''' An Integer type code. This file defines no values for it, and nothing checks that it
        ''' matches which subclass the object actually is.
        ''' </summary>
        Private resourceTypeField As Integer
        
        ''' <summary>
        ''' ResourceId and Organizationid are separate Guids. Both are always written, and nothing
        ''' keeps them consistent with each other.
        ''' </summary>
        Private resourceIdField As System.Guid
        
        ''' <summary>
        ''' The property name keeps a lowercase "id", so the XML element is Organizationid.
        ''' XmlSerializer matches names case-sensitively, so changing the casing breaks existing
        ''' XML.
        ''' </summary>
        Private organizationidField As System.Guid
        
        '''<remarks/>
        Public Property ResourceCaption() As String
            Get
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
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(OffsetResourceItem)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GetEventsOrganizationItem)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetEventsResourceItem
        Inherits ResourceItem
        
        ''' <summary>
        ''' Adds an Integer key on top of the inherited Guid ResourceId. The class repeats
        ''' XmlInclude for its own two subclasses so that properties typed GetEventsResourceItem can
        ''' also carry them.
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
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class OffsetResourceItem
        Inherits GetEventsResourceItem
        
        ''' <summary>
        ''' OffsetStart and OffsetEnd are plain Integers. Their unit is not defined here, and
        ''' nothing requires OffsetStart not to exceed OffsetEnd.
        ''' </summary>
        Private offsetStartField As Integer
        
        Private offsetEndField As Integer
        
        ''' <summary>
        ''' An Integer status code with no values defined in this file. It defaults to 0 and is
        ''' always written.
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
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetEventsOrganizationItem
        Inherits GetEventsResourceItem
        
        ''' <summary>
        ''' The four Include flags are independent Booleans that all default to False. An item
        ''' created without setting them sends all four as false.
        ''' </summary>
        Private includeGroupsField As Boolean
        
        Private includeUsersField As Boolean
        
        Private includeEquipmentField As Boolean
        
        ''' <summary>
        ''' OffsetResourceItem and this class both derive from GetEventsResourceItem but not from
        ''' each other. One object can carry offsets or these flags, never both.
        ''' </summary>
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
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GCalSyncSettings
        
        ''' <summary>
        ''' EntityId is the only key in this settings object. Nothing here restricts which kind of
        ''' entity it may point to.
        ''' </summary>
        Private entityIdField As System.Guid
        
        ''' <summary>
        ''' The password is a plain String property like the others. It is serialized with the
        ''' object, so it appears in the XML wherever these settings are sent. The same applies to
        ''' SSOPassword.
        ''' </summary>
        Private googlePasswordField As String
        
        Private googleUsernameField As String
        
        ''' <summary>
        ''' DaysBack and DaysAhead are Integers with no range checks, so zero or negative values are
        ''' stored and sent unchanged. For example, DaysBack 30 with DaysAhead 0 is accepted as is.
        ''' </summary>
        Private daysBackField As Integer
        
        Private daysAheadField As Integer
        
        ''' <summary>
        ''' AutoSync defaults to False, so settings built without setting it send auto-sync off.
        ''' </summary>
        Private autoSyncField As Boolean
        
        ''' <summary>
        ''' SSOUsername and SSOPassword sit beside the Google credentials as independent strings.
        ''' Nothing requires either pair to be complete when the other is set.
        ''' </summary>
        Private sSOUsernameField As String
        
        Private sSOPasswordField As String
        
        ''' <summary>
        ''' A free-form String. It is left out of the XML while Nothing, like the other string
        ''' fields.
        ''' </summary>
        Private productIdField As String
        
        '''<remarks/>
        Public Property EntityId() As System.Guid
            Get
                Return Me.entityIdField
            End Get
            Set
                Me.entityIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property GooglePassword() As String
            Get
                Return Me.googlePasswordField
            End Get
            Set
                Me.googlePasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property GoogleUsername() As String
            Get
                Return Me.googleUsernameField
            End Get
            Set
                Me.googleUsernameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DaysBack() As Integer
            Get
                Return Me.daysBackField
            End Get
            Set
                Me.daysBackField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DaysAhead() As Integer
            Get
                Return Me.daysAheadField
            End Get
            Set
                Me.daysAheadField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AutoSync() As Boolean
            Get
                Return Me.autoSyncField
            End Get
            Set
                Me.autoSyncField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SSOUsername() As String
            Get
                Return Me.sSOUsernameField
            End Get
            Set
                Me.sSOUsernameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SSOPassword() As String
            Get
                Return Me.sSOPasswordField
            End Get
            Set
                Me.sSOPasswordField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class EventsStat
        
        ''' <summary>
        ''' One statistic row is keyed by the pair TempResId and LabelId and carries a Count. This
        ''' class does no counting itself and enforces no uniqueness of the pair across rows.
        ''' </summary>
        Private tempResIdField As Integer
        
        Private labelIdField As System.Guid
        
        ''' <summary>
        ''' Count is an Integer with no lower bound. A negative value would be stored and sent
        ''' unchanged.
        ''' </summary>
        Private countField As Integer
        
        '''<remarks/>
        Public Property TempResId() As Integer
            Get
                Return Me.tempResIdField
            End Get
            Set
                Me.tempResIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LabelId() As System.Guid
            Get
                Return Me.labelIdField
            End Get
            Set
                Me.labelIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Count() As Integer
            Get
                Return Me.countField
            End Get
            Set
                Me.countField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(GetEventsEvent)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SimpleGetEventsEvent
        
        ''' <summary>
        ''' Base event type whose XmlInclude names GetEventsEvent. A property typed
        ''' SimpleGetEventsEvent can therefore carry the fuller subclass, marked with xsi:type.
        ''' </summary>
        Private pK_EventIDField As System.Guid
        
        ''' <summary>
        ''' OccurenceID is separate from PK_EventID. Several objects can share one event key while
        ''' differing here, and nothing checks either value.
        ''' </summary>
        Private occurenceIDField As System.Guid
        
        ''' <summary>
        ''' Start and end are independent Dates with no ordering check. Each serializes as
        ''' xs:dateTime with an offset that depends on the value's Kind.
        ''' </summary>
        Private startDateTimeField As Date
        
        Private endDateTimeField As Date
        
        Private eventSubjectField As String
        
        ''' <summary>
        ''' A Guid colour reference. GetEventsEvent adds a separate Integer EventLabelColor, and
        ''' nothing keeps the two in agreement.
        ''' </summary>
        Private eventLabelColorIDField As System.Guid
        
        ''' <summary>
        ''' Integer resource key matching the name of EventsStat.TempResId. Any link between the two
        ''' rests on callers using the same numbers.
        ''' </summary>
        Private tempResIdField As Integer
        
        '''<remarks/>
        Public Property PK_EventID() As System.Guid
            Get
                Return Me.pK_EventIDField
            End Get
            Set
                Me.pK_EventIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OccurenceID() As System.Guid
            Get
                Return Me.occurenceIDField
            End Get
            Set
                Me.occurenceIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StartDateTime() As Date
            Get
                Return Me.startDateTimeField
            End Get
            Set
                Me.startDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EndDateTime() As Date
            Get
                Return Me.endDateTimeField
            End Get
            Set
                Me.endDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EventSubject() As String
            Get
                Return Me.eventSubjectField
            End Get
            Set
                Me.eventSubjectField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EventLabelColorID() As System.Guid
            Get
                Return Me.eventLabelColorIDField
            End Get
            Set
                Me.eventLabelColorIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TempResId() As Integer
            Get
                Return Me.tempResIdField
            End Get
            Set
                Me.tempResIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class GetEventsEvent
        Inherits SimpleGetEventsEvent
        
        ''' <summary>
        ''' An Integer colour value, separate from the inherited Guid EventLabelColorID. Both are
        ''' written, and setting one does not update the other.
        ''' </summary>
        Private eventLabelColorField As Integer
        
        ''' <summary>
        ''' The location is a single caption string rather than resource objects. It does not follow
        ''' changes to any ResourceItem.
        ''' </summary>
        Private locationCaptionField As String
        
        ''' <summary>
        ''' Date cannot be Nothing, so an unset reminder still serializes, as Date.MinValue. Any
        ''' rule for "no reminder" must be agreed outside this class.
        ''' </summary>
        Private reminderDateField As Date
        
        Private isPrivateField As Boolean
        
        ''' <summary>
        ''' Named F_ContactID with an uppercase "ID", while EventSerialized uses F_Contactid. The
        ''' element names therefore differ in case between the two types, and XML for one will not
        ''' fill the other.
        ''' </summary>
        Private f_ContactIDField As System.Guid
        
        Private eventMessageField As String
        
        ''' <summary>
        ''' IsPublished and IsPrivate are independent flags. Nothing here prevents both from being
        ''' True.
        ''' </summary>
        Private isPublishedField As Boolean
        
        ''' <summary>
        ''' Plain text, not a Guid reference. Nothing ties it to F_ContactID.
        ''' </summary>
        Private responsibleField As String
        
        '''<remarks/>
        Public Property EventLabelColor() As Integer
            Get
                Return Me.eventLabelColorField
            End Get
            Set
                Me.eventLabelColorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LocationCaption() As String
            Get
                Return Me.locationCaptionField
            End Get
            Set
                Me.locationCaptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReminderDate() As Date
            Get
                Return Me.reminderDateField
            End Get
            Set
                Me.reminderDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsPrivate() As Boolean
            Get
                Return Me.isPrivateField
            End Get
            Set
                Me.isPrivateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property F_ContactID() As System.Guid
            Get
                Return Me.f_ContactIDField
            End Get
            Set
                Me.f_ContactIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EventMessage() As String
            Get
                Return Me.eventMessageField
            End Get
            Set
                Me.eventMessageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsPublished() As Boolean
            Get
                Return Me.isPublishedField
            End Get
            Set
                Me.isPublishedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Responsible() As String
            Get
                Return Me.responsibleField
            End Get
            Set
                Me.responsibleField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class gSyncResult
        
        ''' <summary>
        ''' Ok and ErrorMessage are independent. Nothing forces ErrorMessage to be empty when Ok is
        ''' True or set when Ok is False, so callers should check Ok first.
        ''' </summary>
        Private okField As Boolean
        
        ''' <summary>
        ''' Left out of the XML while Nothing. A successful result built without touching it sends
        ''' no ErrorMessage element.
        ''' </summary>
        Private errorMessageField As String
        
        '''<remarks/>
        Public Property Ok() As Boolean
            Get
                Return Me.okField
            End Get
            Set
                Me.okField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ErrorMessage() As String
            Get
                Return Me.errorMessageField
            End Get
            Set
                Me.errorMessageField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(WebEventExPublishtextSerializable)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(WebEventSerializable)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(WebEventWithLocations)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class EventSerialized
        
        ''' <summary>
        ''' Base event type with XmlInclude for all three web subclasses. Arrays or properties typed
        ''' EventSerialized may therefore hold any of them. A new subclass must be added here or
        ''' serialization of it will fail.
        ''' </summary>
        Private pK_EventIdField As System.Guid
        
        ''' <summary>
        ''' The creator and modifier are separate Guids, each paired with its own timestamp. Nothing
        ''' requires ModifiedDateTime to be on or after CreatedDateTime.
        ''' </summary>
        Private f_CreatedUserIdField As System.Guid
        
        Private createdDateTimeField As Date
        
        Private f_ModifiedUseridField As System.Guid
        
        Private modifiedDateTimeField As Date
        
        ''' <summary>
        ''' EventType, EventState and EventOptions are plain Integers whose meanings are not defined
        ''' in this file. Any value is stored and sent unchanged, defaulting to 0.
        ''' </summary>
        Private eventTypeField As Integer
        
        Private eventStateField As Integer
        
        Private eventOptionsField As Integer
        
        ''' <summary>
        ''' An Integer colour, matching the type of GetEventsEvent.EventLabelColor. This class has
        ''' no Guid colour reference.
        ''' </summary>
        Private eventLabelColorField As Integer
        
        Private eventSubjectField As String
        
        Private isPrivateField As Boolean
        
        Private eventMessageField As String
        
        ''' <summary>
        ''' An external entry identifier kept as a free-form string. It is only carried through,
        ''' never interpreted here.
        ''' </summary>
        Private outlookEntryIdField As String
        
        ''' <summary>
        ''' The lowercase "id" makes the element F_Contactid, which differs in case from
        ''' GetEventsEvent.F_ContactID. Renaming either property changes its XML element.
        ''' </summary>
        Private f_ContactidField As System.Guid
        
        Private startDateTimeField As Date
        
        Private endDateTimeField As Date
        
        ''' <summary>
        ''' Typed ResourceItem(), so through ResourceItem's XmlInclude the items may be any resource
        ''' subclass, each written with xsi:type. A Nothing array is omitted, while an empty array
        ''' writes an empty element.
        ''' </summary>
        Private scheduledResourcesField() As ResourceItem
        
        '''<remarks/>
        Public Property PK_EventId() As System.Guid
            Get
                Return Me.pK_EventIdField
            End Get
            Set
                Me.pK_EventIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property F_CreatedUserId() As System.Guid
            Get
                Return Me.f_CreatedUserIdField
            End Get
            Set
                Me.f_CreatedUserIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CreatedDateTime() As Date
            Get
                Return Me.createdDateTimeField
            End Get
            Set
                Me.createdDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property F_ModifiedUserid() As System.Guid
            Get
                Return Me.f_ModifiedUseridField
            End Get
            Set
                Me.f_ModifiedUseridField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ModifiedDateTime() As Date
            Get
                Return Me.modifiedDateTimeField
            End Get
            Set
                Me.modifiedDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EventType() As Integer
            Get
                Return Me.eventTypeField
            End Get
            Set
                Me.eventTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EventState() As Integer
            Get
                Return Me.eventStateField
            End Get
            Set
                Me.eventStateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EventOptions() As Integer
            Get
                Return Me.eventOptionsField
            End Get
            Set
                Me.eventOptionsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EventLabelColor() As Integer
            Get
                Return Me.eventLabelColorField
            End Get
            Set
                Me.eventLabelColorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EventSubject() As String
            Get
                Return Me.eventSubjectField
            End Get
            Set
                Me.eventSubjectField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsPrivate() As Boolean
            Get
                Return Me.isPrivateField
            End Get
            Set
                Me.isPrivateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EventMessage() As String
            Get
                Return Me.eventMessageField
            End Get
            Set
                Me.eventMessageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OutlookEntryId() As String
            Get
                Return Me.outlookEntryIdField
            End Get
            Set
                Me.outlookEntryIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property F_Contactid() As System.Guid
            Get
                Return Me.f_ContactidField
            End Get
            Set
                Me.f_ContactidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StartDateTime() As Date
            Get
                Return Me.startDateTimeField
            End Get
            Set
                Me.startDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EndDateTime() As Date
            Get
                Return Me.endDateTimeField
            End Get
            Set
                Me.endDateTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ScheduledResources() As ResourceItem()
            Get
                ' Returns the stored array reference. Edits to its items change this event's
                ' resources directly.
                Return Me.scheduledResourcesField
            End Get
            Set
                ' Stores the given array without copying it. Two events assigned the same array
                ' share their resource list.
                Me.scheduledResourcesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(WebEventExPublishtextSerializable)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(WebEventWithLocations)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class WebEventSerializable
        Inherits EventSerialized
        
        ''' <summary>
        ''' Named OccurenceId, unlike SimpleGetEventsEvent.OccurenceID. The XML element names differ
        ''' in case, and the two event hierarchies are unrelated types, so neither deserializes into
        ''' the other.
        ''' </summary>
        Private occurenceIdField As System.Guid
        
        ''' <summary>
        ''' PublishText is inherited by both subclasses below, so it is present whichever subclass
        ''' an object is.
        ''' </summary>
        Private publishTextField As String
        
        '''<remarks/>
        Public Property OccurenceId() As System.Guid
            Get
                Return Me.occurenceIdField
            End Get
            Set
                Me.occurenceIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PublishText() As String
            Get
                Return Me.publishTextField
            End Get
            Set
                Me.publishTextField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class WebEventExPublishtextSerializable
        Inherits WebEventSerializable
        
        ''' <summary>
        ''' WebEventExPublishtextSerializable and WebEventWithLocations are sibling subclasses. A
        ''' single object can be only one of them, so it can carry ExternalPublishText or
        ''' EventLocationCaption but not both.
        ''' </summary>
        Private externalPublishTextField As String
        
        '''<remarks/>
        Public Property ExternalPublishText() As String
            Get
                Return Me.externalPublishTextField
            End Get
            Set
                Me.externalPublishTextField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mylabora.com/PlannerServices/09/02/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class WebEventWithLocations
        Inherits WebEventSerializable
        
        ''' <summary>
        ''' A single caption string, kept apart from the inherited ScheduledResources array. Nothing
        ''' keeps the caption consistent with any location resource in that array.
        ''' </summary>
        Private eventLocationCaptionField As String
        
        '''<remarks/>
        Public Property EventLocationCaption() As String
            Get
                Return Me.eventLocationCaptionField
            End Get
            Set
                Me.eventLocationCaptionField = value
            End Set
        End Property
    End Class
    
End Namespace
